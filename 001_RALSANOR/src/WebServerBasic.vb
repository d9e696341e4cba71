' Serves a minimal HTTP endpoint on one TCP port: a background accept loop hands each client to a
' thread-pool work item, which wraps it in a WebServerBasic_UserConnection that reads until the
' request looks complete and raises an event with the raw bytes. The server's handler parses the
' request line and a few headers into a value-type record. It then returns either a file under the
' ACME HTTP-01 challenge path as plain text or a fixed HTML page built from the title. A parsing
' or serving exception yields a 500 page with the exception text, and a challenge file that cannot
' be read yields a 404. IsServerRunning is shared by the accept loop and the request handler, and
' Dispose clears it and stops the listener; Option Compare Text makes InStr and the = and <>
' string operators in this file ignore case.
Option Compare Text

Imports System.IO

Public Class WebServerBasic
    Implements IDisposable

    'Disposal variable to detect redundant calls.
    Private disposedValue As Boolean = False

    ''' <summary>
    ''' Holds the parts of one request that the handler uses; being a Structure it is copied when
    ''' passed ByVal, so ParseHTTPHeader takes it ByRef to hand its results back.
    ''' </summary>
    Private Structure HTTPRequestHeaders
        Dim Method As String
        Dim Host As String
        Dim HostModified As String
        Dim FileName As String
        Dim FileNameModified As String
        Dim ContentLength As String
        Dim PostData As String
    End Structure

    ''' <summary>
    ''' Read by both the accept loop and OnConnectionDataReceived; it becomes True only after the
    ''' listener has started on a pool thread, and the constructor returns before that, so a caller
    ''' checking it right after New may still see False.
    ''' </summary>
    Public IsServerRunning As Boolean
    Private _ServerPort As Integer

    Private _Title As String
    Private _HtmlHeadTitle As String
    Private _ServerListener As System.Net.Sockets.TcpListener
    Private _ShowMessage As Boolean

    Public Shared KeyAuthz As String = String.Empty

    ''' <summary>
    ''' Raised on the listener's pool thread when starting or accepting fails; Logging carries the
    ''' ShowMessage flag given to the constructor.
    ''' </summary>
    Public Event InternalError(MessageStr As String, Logging As Boolean)


    ''' <summary>
    ''' Title is used both for the page head and for the body text of the HTML page.
    ''' </summary>
    Public Sub New(ServerPort As Integer,
                   Title As String,
                   ShowMessage As Boolean)

        Me._ServerPort = ServerPort

        Me._Title = Title
        Me._HtmlHeadTitle = Title

        Me._ShowMessage = ShowMessage

        ' Listening runs on a thread-pool thread so the constructor returns at once; errors during
        ' start are reported only through InternalError.
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf ListenForConnections)
    End Sub

    Private Sub ListenForConnections(ByVal State As Object)
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture

        Try
            System.Threading.Thread.Sleep(10)

            ' Binding to IPv6Any with DualMode set lets the one socket accept both IPv6 and IPv4
            ' clients on the port.
            _ServerListener = New System.Net.Sockets.TcpListener(System.Net.IPAddress.IPv6Any, _ServerPort)
            _ServerListener.Server.DualMode = True
            _ServerListener.Start()

            'Set IsServerRunning after the Start because if there is a previous version running it will kill it off.
            IsServerRunning = True

            Do While IsServerRunning
                ' AcceptTcpClient blocks until a client connects, and each accepted client gets
                ' its own work item, so a slow request does not hold up later accepts. The loop
                ' condition is checked only after an accept returns; stopping the listener in
                ' Dispose is what ends a pending wait, with an exception caught below.
                System.Threading.ThreadPool.QueueUserWorkItem(AddressOf HandleClientConnections, _ServerListener.AcceptTcpClient)
            Loop
        Catch ex As System.Net.Sockets.SocketException
            IsServerRunning = False
            ' 10048 is the Windows Sockets address-in-use error, raised when another listener
            ' already holds the port; every other socket error is reported with its full text.
            If ex.ErrorCode = 10048 Then
                RaiseEvent InternalError("Port " & _ServerPort & " in use" & vbCr & vbCr & "Check if another application is using the port", _ShowMessage)
            Else
                RaiseEvent InternalError(ex.ToString, _ShowMessage)
            End If
        Catch ex As Exception
            IsServerRunning = False
            RaiseEvent InternalError(ex.ToString, _ShowMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once per accepted client on a pool thread. Handlers are attached before StartReceive
    ''' because StartReceive raises its events synchronously, and the connection is disposed when it
    ''' returns, since the response has been written inside the data handler by then.
    ''' </summary>
    Private Sub HandleClientConnections(ByVal State As Object)
        Dim cUserConnection As WebServerBasic_UserConnection

        cUserConnection = New WebServerBasic_UserConnection(CType(State, System.Net.Sockets.TcpClient))
        AddHandler cUserConnection.ConnectionDataReceived, AddressOf OnConnectionDataReceived
        AddHandler cUserConnection.ConnectionClose, AddressOf OnConnectionClose

        cUserConnection.StartReceive(Nothing)
        cUserConnection.Dispose()
    End Sub

    Private Sub OnConnectionDataReceived(cUserConnection As WebServerBasic_UserConnection, Bytes() As Byte)
        ' Requests that arrive after Dispose get no response; the connection is then closed by
        ' HandleClientConnections.
        If IsServerRunning = False Then Exit Sub
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture

        Try
            Dim cHTTPRequestHeaders1 As HTTPRequestHeaders

            ' Structure string fields start as Nothing; setting each to String.Empty lets later
            ' code call Replace and StartsWith on them, for example when the request has neither a
            ' GET nor a POST line.
            cHTTPRequestHeaders1 = New HTTPRequestHeaders

            cHTTPRequestHeaders1.Method = String.Empty
            cHTTPRequestHeaders1.Host = String.Empty
            cHTTPRequestHeaders1.HostModified = String.Empty
            cHTTPRequestHeaders1.FileName = String.Empty
            cHTTPRequestHeaders1.FileNameModified = String.Empty
            cHTTPRequestHeaders1.ContentLength = String.Empty
            cHTTPRequestHeaders1.PostData = String.Empty

            '------------------------------------------------------------------------------------------

            Dim cHTTPRequest As String

            ' Only the path is URL-decoded, so percent escapes in it are matched in decoded form,
            ' and "+" becomes a space.
            cHTTPRequest = System.Text.Encoding.UTF8.GetString(Bytes)

            '------------------------------------------------------------------------------------------
            ParseHTTPHeader(cHTTPRequest, cUserConnection, cHTTPRequestHeaders1)
            ' ProcessData receives a copy of the filled record, since it takes it ByVal.
            ProcessData(cUserConnection, cHTTPRequestHeaders1, Bytes)
        Catch ex As Exception
            ' Any exception from parsing or serving, such as a request line without "HTTP/", is
            ' answered with a 500 page carrying the exception text instead of escaping onto the
            ' pool thread.
            cUserConnection.SendData(Return500(ex.ToString))
        End Try
    End Sub

    ''' <summary>
    ''' Walks the request line by line, recognising the request line by its method and the Host and
    ''' Content-Length headers by prefix; a later matching line overwrites an earlier one.
    ''' Afterwards it extracts the POST body by length and builds HostModified from Host and this
    ''' server's port.
    ''' </summary>
    Private Sub ParseHTTPHeader(rData As String,
                                cUserConnection As WebServerBasic_UserConnection,
                                ByRef cHTTPRequestHeaders1 As HTTPRequestHeaders)
        '------------------------------------------------------------------------------------------
        Dim rDatas() As String
        Dim rData1 As String
        Dim ii As Integer
        Dim x As Integer
        Dim Str1 As String
        Dim FoundPos As Integer

        ' Every line ending is turned into a lone CR so one Split works for CRLF, LF and CR
        ' clients; the second Replace folds each CR pair into one, so the CR LF CR LF between
        ' headers and body becomes a single CR and the body becomes just another line.
        rData = rData.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
        rData = rData.Replace(vbCr & vbCr, vbCr)

        rDatas = Split(rData, vbCr)

        For x = 0 To rDatas.Length - 1
            rData1 = rDatas(x)

            Str1 = "GET "

            ' StartsWith is case-sensitive, so only an uppercase "GET " matches; the InStr on the
            ' lowercased line still finds "HTTP/" below because Option Compare Text makes InStr
            ' ignore case.
            If rData1.StartsWith(Str1) = True Then
                FoundPos = InStr(rData1.ToLower, Str1)

                If FoundPos > 0 Then
                    cHTTPRequestHeaders1.Method = "GET"
                    '---------------------------------------------------------

                    FoundPos = InStr(rData1.ToLower, "HTTP/")

                    ' Mid from position 5 skips "GET " and stops before "HTTP/". For "GET /a%20b
                    ' HTTP/1.1", FoundPos is 12, Mid takes 7 characters "/a%20b ", and trimming
                    ' and decoding give "/a b", stored as "\a b". Without "HTTP/", FoundPos is 0,
                    ' the length is negative and Mid throws, which ends in a 500 response.
                    cHTTPRequestHeaders1.FileName = System.Web.HttpUtility.UrlDecode(Mid(rData1, 5, FoundPos - 5).Trim)
                    cHTTPRequestHeaders1.FileNameModified = cHTTPRequestHeaders1.FileName.Replace("/", "\")
                End If
            End If

            '---------------------------------------------------------
            Str1 = "POST "

            If rData1.StartsWith(Str1) = True Then
                FoundPos = InStr(rData1.ToLower, Str1)

                If FoundPos > 0 Then
                    cHTTPRequestHeaders1.Method = "POST"
                    '---------------------------------------------------------
                    FoundPos = InStr(rData1.ToLower, "HTTP/")

                    ' The same start position 5 is used for POST, so the text begins with the
                    ' space after "POST" and Trim removes it: for "POST /x HTTP/1.1" FoundPos is 9
                    ' and Mid returns " /x " before trimming.
                    cHTTPRequestHeaders1.FileName = System.Web.HttpUtility.UrlDecode(Mid(rData1, 5, FoundPos - 5).Trim)
                    cHTTPRequestHeaders1.FileNameModified = cHTTPRequestHeaders1.FileName.Replace("/", "\")
                End If
            End If

            '---------------------------------------------------------
            Str1 = "host:"

            ' Only the part before the first colon is kept, so "Host: myserver:8080" stores
            ' "myserver"; HostModified then appends this server's own port rather than the one the
            ' client sent.
            If rData1.StartsWith(Str1, StringComparison.OrdinalIgnoreCase) = True Then
                FoundPos = InStr(rData1.ToLower, Str1)

                If FoundPos > 0 Then

                    Dim strArray() As String

                    strArray = Mid(rData1, Str1.Length + 1).Trim.Split(CChar(":"))
                    If strArray.Length > 0 Then cHTTPRequestHeaders1.Host = strArray(0)
                End If
            End If

            '---------------------------------------------------------
            Str1 = "Content-Length:"

            If rData1.StartsWith(Str1, StringComparison.OrdinalIgnoreCase) = True Then
                FoundPos = InStr(rData1.ToLower, Str1)

                If FoundPos > 0 Then

                    ' The value stays text here; it is checked for being numeric only when the
                    ' POST body is extracted below.
                    cHTTPRequestHeaders1.ContentLength = Mid(rData1, Str1.Length + 1).Trim
                End If
            End If
        Next

        '---------------------------------------------------------
        'Retrieve POST Data
        If cHTTPRequestHeaders1.Method = "POST" Then
            ' The numeric check guards both CInt conversions below, so a non-numeric header never
            ' throws here.
            If Common_PS_RF.IsNumericStr(cHTTPRequestHeaders1.ContentLength) Then
                ' PostData is taken from the end of the normalized text. For example, a
                ' 100-character request with Content-Length 20 gives ii = 81, and Mid returns
                ' characters 81 to 100. PostData stays empty when the header is missing,
                ' non-numeric or longer than the text.
                ii = rData.Length - CInt(cHTTPRequestHeaders1.ContentLength) + 1

                If ii > 0 Then
                    cHTTPRequestHeaders1.PostData = Mid(rData, ii, CInt(cHTTPRequestHeaders1.ContentLength))
                End If
            End If
        End If

        '------------------------------------------------------------------------------------------
        cHTTPRequestHeaders1.HostModified = "http://" & cHTTPRequestHeaders1.Host & ":" & _ServerPort

        '------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Chooses the response by path alone: the ACME HTTP-01 challenge folder is served from disk as
    ''' plain text, and every other path, whatever its method, gets the same HTML page. Each
    ''' response is written as a header string followed by a separate body write.
    ''' </summary>
    Private Sub ProcessData(cUserConnection As WebServerBasic_UserConnection,
                            cHTTPRequestHeaders1 As HTTPRequestHeaders,
                            Bytes() As Byte)

        Dim ServeData As String = String.Empty
        '-----------------------------------------------------------
        If cHTTPRequestHeaders1.FileNameModified.StartsWith("\.well-known\acme-challenge\") Then

            Test.d("WebServerBasic - HTTP-01 challenge: " & cHTTPRequestHeaders1.FileNameModified)

            Try
                ' The backslash form of the path is appended to Main.ProgramDataFilesPath, so
                ' challenge files are looked up in a .well-known\acme-challenge folder beneath it.
                ServeData = Serve_Files3(cHTTPRequestHeaders1.FileNameModified)

                Test.d("Returned: " & ServeData)

                ' Content-Length here is the character count of the file text; a missing file, a
                ' ".." name or any read error lands in the Catch and is answered with the generic
                ' 404 page.
                cUserConnection.SendData(Return200(ServeData.Length, "text/plain"))
                cUserConnection.SendData(ServeData)
            Catch ex As Exception
                'ssl cert failure are killing the web server.
                cUserConnection.SendData(Return404(String.Empty, String.Empty))
            End Try
            ' Exit Sub keeps a challenge request from also being sent the HTML page.
            Exit Sub
        End If

        '-----------------------------------------------------------
        ServeData = ServeWebPage(cHTTPRequestHeaders1)

        ' The length is counted in UTF-8 bytes, matching how SendData encodes the page, so
        ' non-ASCII characters in the title are counted by their encoded size.
        cUserConnection.SendData(Return200(System.Text.Encoding.UTF8.GetByteCount(ServeData), "text/html"))
        cUserConnection.SendData(ServeData)
        '-----------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Throws for any name containing "..", which ProcessData answers with the same 404 as a
    ''' missing file; otherwise the whole file is returned as one string.
    ''' </summary>
    Private Function Serve_Files3(Filename As String) As String

        Dim Data As String = String.Empty

        If Filename.Contains("..") Then
            Throw New UnauthorizedAccessException("Invalid path")
        End If

        Using sFile As New System.IO.StreamReader(Main.ProgramDataFilesPath & Filename)
            Data = sFile.ReadToEnd()
        End Using

        Return Data

    End Function

    ''' <summary>
    ''' The page depends only on the title given to the constructor, which is inserted as given into
    ''' both the head and the body.
    ''' </summary>
    Private Function ServeWebPage(cHTTPRequestHeaders1 As HTTPRequestHeaders) As String
        Dim _SB As New System.Text.StringBuilder

        _SB.Append("<html>" & vbCrLf)
        _SB.Append("<head>" & vbCrLf)
        _SB.Append("    <title>" & _HtmlHeadTitle & "</title>" & vbCrLf)
        _SB.Append("</head>" & vbCrLf)
        _SB.Append("" & vbCrLf)

        _SB.Append("<body>" & vbCrLf)
        _SB.Append("    " & _Title & vbCrLf)
        _SB.Append("</body>" & vbCrLf)
        _SB.Append("" & vbCrLf)

        _SB.Append("</html>" & vbCrLf)

        Return _SB.ToString
        '------------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Builds only the status line and headers, ending with the blank line, so the caller must
    ''' write the body afterwards. length is a String, so the Integer counts from ProcessData are
    ''' converted to text on the call.
    ''' </summary>
    Private Function Return200(length As String,
                               MimeType As String) As String
        '-------------------------------------------------------------------------
        'Return 200:   OK. Details here https://www.w3.org/Protocols/rfc2616/rfc2616-sec10.html#sec10.2.1
        '-------------------------------------------------------------------------
        Dim _Sb As New Text.StringBuilder

        _Sb.Append("HTTP/1.1 200 OK" & vbCrLf)           'must aways start with HTTP/1.1 200 OK for an OK message.

        _Sb.Append("Server: ProScan " & Main.VersionNumber & vbCrLf)

        _Sb.Append("Content-Type: " & MimeType & vbCrLf)

        If length <> "0" Then       'Can NOT have a Content-Length of "0" this terminates the return stream for C#, call with String.Empty to use  'Content-Length: 4546" & vbCrLf.
            _Sb.Append("Content-Length: " & length & vbCrLf)
        End If

        ' Connection: close matches HandleClientConnections disposing the connection after a
        ' single request.
        _Sb.Append("Connection: close" & vbCrLf)
        _Sb.Append(vbCrLf)

        Return _Sb.ToString
        '------------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Returns a complete response, headers plus body, unlike Return200. A non-empty Foldername
    ''' wins over Filename, and with both empty, as ProcessData calls it, the combined
    ''' folder-or-file message is shown; names go into the HTML as given.
    ''' </summary>
    Private Function Return404(Foldername As String,
                               Filename As String) As String
        '-------------------------------------------------------------------------
        'Return 404: File or Folder NOT Found. Details here https://www.w3.org/Protocols/rfc2616/rfc2616-sec10.html#sec10.4.5
        'No easy way to determine Get distinct between File or Folder is NOT in the listen box
        'Hence also covering just in case files > 0 and Folder > 0 
        'Plus covering traversal attach '..'
        '-------------------------------------------------------------------------
        Dim _Sb As New Text.StringBuilder
        Dim _Sb2 As New Text.StringBuilder

        _Sb.Append("<!DOCTYPE html>" & vbCrLf)
        _Sb.Append("<html lang='en'>" & vbCrLf)
        _Sb.Append("" & vbCrLf)
        _Sb.Append("<head>" & vbCrLf)
        _Sb.Append("    <meta charset='UTF-8'>" & vbCrLf)
        _Sb.Append("    <title>" & vbCrLf)
        _Sb.Append("        404 Not Found" & vbCrLf)
        _Sb.Append("    </title>" & vbCrLf)
        _Sb.Append("    <style type='text/css'>" & vbCrLf)
        _Sb.Append("        body {" & vbCrLf)
        _Sb.Append("            font-family: Verdana,Arial,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        _Sb.Append("            font: 14px Arial;" & vbCrLf)
        _Sb.Append("            margin: 50 auto 0 auto;" & vbCrLf)
        _Sb.Append("            width: 600;" & vbCrLf)
        _Sb.Append("            text-align: left;" & vbCrLf)
        _Sb.Append("        }" & vbCrLf)
        _Sb.Append("        h1 {" & vbCrLf)
        _Sb.Append("            font-size: 12pt;" & vbCrLf)
        _Sb.Append("            color:#CC0000;}" & vbCrLf)
        _Sb.Append("        }" & vbCrLf)
        _Sb.Append("    </style>" & vbCrLf)
        _Sb.Append("</head>" & vbCrLf)
        _Sb.Append("" & vbCrLf)
        _Sb.Append("<body>" & vbCrLf)

        If Foldername <> String.Empty Then
            _Sb.Append("    <h1>Folder Not Found</h1>" & vbCrLf)
            _Sb.Append("    The folder <font color='red'>" & Foldername & "</font> you are looking for might have been removed, had its name changed, or is temporarily unavailable." & vbCrLf)
            _Sb.Append("    <hr>" & vbCrLf)
            _Sb.Append("    <h4>Try the following:</h4>" & vbCrLf)
            _Sb.Append("    <ul>" & vbCrLf)
            _Sb.Append("        <li>Check that the folder name is spelled correctly.</li>" & vbCrLf)
            _Sb.Append("    </ul>" & vbCrLf)

        ElseIf Filename <> String.Empty Then
            _Sb.Append("    <h1>File Not Found</h1>" & vbCrLf)
            _Sb.Append("    The file <font color='red'>" & Filename & "</font> you are looking For might have been removed, had its name changed, Or Is temporarily unavailable." & vbCrLf)
            _Sb.Append("    <hr>" & vbCrLf)
            _Sb.Append("    <h4>Try the following:</h4>" & vbCrLf)
            _Sb.Append("    <ul>" & vbCrLf)
            _Sb.Append("        <li>Check that the file name is spelled correctly.</li>" & vbCrLf)
            _Sb.Append("    </ul>" & vbCrLf)
        Else
            _Sb.Append("    <h1>Folder Or File Not Found</h1>" & vbCrLf)
            _Sb.Append("    The folder or file you are looking for might have been removed, had its name changed, or is temporarily unavailable." & vbCrLf)
            _Sb.Append("    <hr>" & vbCrLf)
            _Sb.Append("    <h4>Try the following:</h4>" & vbCrLf)
            _Sb.Append("    <ul>" & vbCrLf)
            _Sb.Append("        <li>Check that the folder or file name is spelled correctly.</li>" & vbCrLf)
            _Sb.Append("    </ul>" & vbCrLf)
        End If

        _Sb.Append("    Click the <a href='javascript:history.back(1)'>Back</a> button." & vbCrLf)

        _Sb.Append("    <h5>HTTP Error 404<br>" & vbCrLf)
        _Sb.Append("    <hr>" & vbCrLf)

        _Sb.Append("</body>" & vbCrLf)
        _Sb.Append("</html>" & vbCrLf)

        _Sb2.Append("HTTP/1.1 404 Not Found" & vbCrLf)
        _Sb2.Append("Server: ProScan " & Main.VersionNumber & vbCrLf)
        _Sb2.Append("Content-Type: text/html" & vbCrLf)

        ' The body is built first so its length is known; the value is the builder's character
        ' count.
        _Sb2.Append("Content-Length: " & _Sb.Length & vbCrLf)
        _Sb2.Append("Connection: close" & vbCrLf)

        _Sb2.Append(vbCrLf)

        Return _Sb2.ToString & _Sb.ToString
        '------------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Like Return404 it returns headers and body together; sMessage, an exception's ToString from
    ''' OnConnectionDataReceived, is placed in the body as given.
    ''' </summary>
    Private Function Return500(sMessage As String) As String
        '-------------------------------------------------------------------------
        'Return 500:   Iternal Server Error. Details here https://www.w3.org/Protocols/rfc2616/rfc2616-sec10.html#sec10.5.1
        '-------------------------------------------------------------------------
        Dim _Sb As New Text.StringBuilder
        Dim _Sb2 As New Text.StringBuilder

        _Sb.Append("<!DOCTYPE html>" & vbCrLf)
        _Sb.Append("<html lang='en'>" & vbCrLf)
        _Sb.Append("" & vbCrLf)
        _Sb.Append("<head>" & vbCrLf)
        _Sb.Append("    <meta charset='UTF-8'>" & vbCrLf)
        _Sb.Append("    <title>" & vbCrLf)
        _Sb.Append("        500 Internal Server Error" & vbCrLf)
        _Sb.Append("    </title>" & vbCrLf)
        _Sb.Append("    <style type='text/css'>" & vbCrLf)
        _Sb.Append("        body {" & vbCrLf)
        _Sb.Append("            font-family: Verdana,Arial,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        _Sb.Append("            font: 14px Arial;" & vbCrLf)
        _Sb.Append("            margin: 50 auto 0 auto;" & vbCrLf)
        _Sb.Append("            width: 600;" & vbCrLf)
        _Sb.Append("            text-align: left;" & vbCrLf)
        _Sb.Append("        }" & vbCrLf)
        _Sb.Append("        h1 {" & vbCrLf)
        _Sb.Append("            font-size: 12pt;" & vbCrLf)
        _Sb.Append("            color:#CC0000;}" & vbCrLf)
        _Sb.Append("        }" & vbCrLf)
        _Sb.Append("    </style>" & vbCrLf)
        _Sb.Append("</head>" & vbCrLf)
        _Sb.Append("" & vbCrLf)
        _Sb.Append("<body>" & vbCrLf)
        _Sb.Append("    <h1>Internal Server Error</h1>" & vbCrLf)
        _Sb.Append(sMessage & vbCrLf)
        _Sb.Append("    <hr>" & vbCrLf)
        _Sb.Append("    <ul>" & vbCrLf)
        _Sb.Append("        <li>Cut & Paste this error and email it to the ProScan Web Server developer: <a href='mailto:developer@support.example?subject=Web Server 505 Error'>developer@support.example</a></li>" & vbCrLf)
        _Sb.Append("    </ul>" & vbCrLf)
        _Sb.Append("    Click the <a href='javascript:history.back(1)'>Back</a> button." & vbCrLf)

        _Sb.Append("    <h5>HTTP Error 500<br>" & vbCrLf)
        _Sb.Append("    <hr>" & vbCrLf)

        _Sb.Append("</body>" & vbCrLf)
        _Sb.Append("</html>" & vbCrLf)

        _Sb2.Append("HTTP/1.1 500 Internal Server Error" & vbCrLf)
        _Sb2.Append("Server: ProScan " & Main.VersionNumber & vbCrLf)
        _Sb2.Append("Content-Type: text/html" & vbCrLf)

        _Sb2.Append("Content-Length: " & _Sb.Length & vbCrLf)
        _Sb2.Append("Connection: close" & vbCrLf)

        _Sb2.Append(vbCrLf)

        Return _Sb2.ToString & _Sb.ToString
        '------------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Raised when a read or write on the connection fails. Both handlers are detached before
    ''' Dispose so no further events reach this server; after Dispose, SendData on the same
    ''' connection returns at once because TCPClient is Nothing. Setting the parameter to Nothing
    ''' clears only this local reference.
    ''' </summary>
    Private Sub OnConnectionClose(cUserConnection As WebServerBasic_UserConnection)
        RemoveHandler cUserConnection.ConnectionDataReceived, AddressOf OnConnectionDataReceived
        RemoveHandler cUserConnection.ConnectionClose, AddressOf OnConnectionClose

        cUserConnection.Dispose()
        cUserConnection = Nothing
    End Sub

    'This Code added to correctly implement the disposable pattern.
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Clearing IsServerRunning makes OnConnectionDataReceived drop later requests, and
        ' stopping the listener releases the port and ends the blocking accept; On Error Resume
        ' Next lets disposedValue be set even if Stop fails.
        If Not Me.disposedValue Then
            On Error Resume Next

            Me.IsServerRunning = False

            If Not _ServerListener Is Nothing Then
                _ServerListener.Stop()
                _ServerListener = Nothing
            End If
        End If

        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class

''' <summary>
''' Wraps one accepted TcpClient for a single request: StartReceive collects bytes until
''' IsRequestComplete reports the headers and body present, raises ConnectionDataReceived once with
''' them, and a read or write error raises ConnectionClose instead.
''' </summary>
Public Class WebServerBasic_UserConnection
    Implements IDisposable

    Public Event ConnectionDataReceived(cUserConnection As WebServerBasic_UserConnection, Bytes() As Byte)
    Public Event ConnectionClose(sender As WebServerBasic_UserConnection)

    '''<summary>Must be public to work.</summary>
    Public TCPClient As System.Net.Sockets.TcpClient

    ''' <summary>
    ''' Starts empty and is resized in the constructor, so each Read fills at most the socket's
    ''' receive buffer size.
    ''' </summary>
    Private _ReadBuffer() As Byte = New Byte(-1) {}
    '''<summary>Unused.</summary>
    Private _IsCloseConnection As Boolean

    Public Sub New(TCPClient1 As System.Net.Sockets.TcpClient)
        TCPClient = TCPClient1
        ' VB array bounds are upper indexes, so size minus one gives exactly ReceiveBufferSize
        ' elements.
        ReDim _ReadBuffer(TCPClient.ReceiveBufferSize - 1)
    End Sub

    'Enables for larger upload Buffer.
    Public Sub StartReceive(State As Object)
        Try
            ' Reads continue until the blank line after the headers and any Content-Length body
            ' have arrived. A read of 0 means the peer closed the connection, and no event is
            ' raised if nothing was received.
            Dim count = TCPClient.GetStream.Read(_ReadBuffer, 0, _ReadBuffer.Length)
            If count > 0 Then
                ' The received data is collected so that handlers get exactly the bytes read.
                Using Received As New MemoryStream
                    Received.Write(_ReadBuffer, 0, count)
                    ' IsRequestComplete is re-run on all data gathered so far after each read, so
                    ' a header split across reads is still found.
                    Do While count > 0 AndAlso Not IsRequestComplete(Received.ToArray)
                        count = TCPClient.GetStream.Read(_ReadBuffer, 0, _ReadBuffer.Length)
                        ' A zero-byte read writes nothing and ends the loop, so a client that
                        ' closes early still has its partial data delivered.
                        Received.Write(_ReadBuffer, 0, count)
                    Loop
                    ' Handlers run synchronously on this thread, so the whole response is written
                    ' before StartReceive returns.
                    RaiseEvent ConnectionDataReceived(Me, Received.ToArray)
                End Using
            End If
        Catch ex As Exception
            ' Read failures and any exception thrown out of a handler both end here.
            RaiseEvent ConnectionClose(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes as ASCII only for searching; that gives one character per byte, so text positions
    ''' equal byte positions. It returns False until a CRLF CRLF, or failing that an LF LF, header
    ''' end arrives. The first Content-Length line with an integer value decides: for 120 bytes with
    ''' the header end at index 96, the body is 120 - 96 - 4 = 20 bytes, so a Content-Length of 20
    ''' completes the request. Without such a line the request is complete at the header end.
    ''' </summary>
    Private Shared Function IsRequestComplete(Data() As Byte) As Boolean
        Dim Text As String = System.Text.Encoding.ASCII.GetString(Data)
        Dim Gap As Integer = 4
        Dim HeaderEnd As Integer = Text.IndexOf(vbCrLf & vbCrLf, StringComparison.Ordinal)
        If HeaderEnd < 0 Then
            HeaderEnd = Text.IndexOf(vbLf & vbLf, StringComparison.Ordinal)
            Gap = 2
        End If
        If HeaderEnd < 0 Then Return False
        ' Splitting on LF and trimming drops any CR, so both line-ending styles match;
        ' Substring(15) skips the 15 characters of "Content-Length:".
        For Each Line As String In Text.Substring(0, HeaderEnd).Split(CChar(vbLf))
            Dim HeaderLine As String = Line.Trim
            If HeaderLine.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then
                Dim Length As Integer
                If Integer.TryParse(HeaderLine.Substring(15).Trim, Length) Then
                    Return Data.Length - HeaderEnd - Gap >= Length
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Strings are sent as UTF-8, the same encoding ProcessData counts for its HTML Content-Length.
    ''' </summary>
    Public Sub SendData(Data As String)
        SendData(System.Text.Encoding.UTF8.GetBytes(Data))
    End Sub

    Public Sub SendData(Data() As Byte)
        ' TCPClient is Nothing after Dispose, so writes to a closed connection are dropped without
        ' an error.
        If Me.TCPClient Is Nothing Then
            Exit Sub
        Else
            Try
                TCPClient.GetStream.Write(Data, 0, Data.Length)
            Catch ex As Exception
                ' A failed write raises ConnectionClose, whose handler in WebServerBasic disposes
                ' this connection; later writes then stop at the Nothing check above.
                RaiseEvent ConnectionClose(Me)
            End Try
        End If
    End Sub

    Private disposedValue As Boolean

    ''' <summary>
    ''' Flushes the stream only while still connected, then closes the client and clears the
    ''' reference that SendData checks. On Error Resume Next lets Close and the reset run even if
    ''' the flush fails, and disposedValue makes a second call, as from both OnConnectionClose and
    ''' HandleClientConnections, do nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If

            On Error Resume Next

            If Not TCPClient Is Nothing Then

                If TCPClient.Connected Then
                    If Not TCPClient.GetStream Is Nothing Then
                        TCPClient.GetStream.Flush()
                    End If
                End If

                TCPClient.Close()
                TCPClient = Nothing
            End If
        End If

        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
