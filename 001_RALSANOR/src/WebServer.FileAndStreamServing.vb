' Serves the web server's static content and audio endpoints: embedded resources, style sheets,
' files from the serve folder, a stream playlist and the live MP3 stream. ServeStyle loads the
' embedded master sheet and merges its rules into the user's copy on disk, using ServeStyleHelper
' to parse both sheets into selector-to-body dictionaries. Serve_Files2 checks the permission bits
' in Levels, confines the path with IsInsideServFolder, then sends a 200 header and streams the
' file in chunks. ServeStreamName returns a one-line playlist URL, optionally carrying a
' password-derived value. ServeAudioStream checks that value, the audio source and the listener
' cap, then sends ICY headers, counts the listener and hands the connection to SendAudio. Option
' Compare Text makes plain = and <> string tests case-insensitive throughout.
Option Compare Text

Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Web

Partial Public Class WebServer
#Region "Delegates"
#End Region

    '----------------------------------------------------------------------------

#Region "Variables"
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Reads at most two characters after ",md=" and returns them as an integer when IsNumericStr
    ''' accepts them, else 0; for example "x,md=15" gives 15, and "x,md=120" is cut to "12", giving
    ''' 12.
    ''' </summary>
    Private Function ExtractMetadateDelay(ByVal InData As String) As Integer
        Dim Index As Integer
        Dim Index1 As String

        Index = InData.IndexOf(",md=")
        Index1 = InData.Substring(Index + 4).Trim()

        ' A single character is kept as is; an empty remainder is left empty and goes to
        ' IsNumericStr unchanged.
        If Index1.Length = 1 Then
            Index1 = Index1.Substring(0, 1).Trim()
        ElseIf Index1.Length > 1 Then
            Index1 = Index1.Substring(0, 2).Trim()
        End If

        If IsNumericStr(Index1) Then
            Return CInt(Index1)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' MasterStyle names an embedded manifest resource that acts as the reference sheet; Style is a
    ''' file name under ProgramDataFilesPath holding the user's editable copy.
    ''' </summary>
    Private Function ServeStyle(ByVal MasterStyle As String, ByVal Style As String) As String
        Dim MS As String = String.Empty
        Using SR = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(MasterStyle))
            MS = SR.ReadToEnd()
        End Using

        ' When the user copy exists, its rules win and only selectors missing from it are added
        ' from the master.
        If File.Exists(ProgramDataFilesPath + Style) Then
            Dim Style1 As String = String.Empty
            Using SR = New StreamReader(ProgramDataFilesPath + Style)
                Style1 = SR.ReadToEnd()
            End Using
            Dim Style1Dic As Dictionary(Of String, String) = ServeStyleHelper(Style1)
            Dim MSDic As Dictionary(Of String, String) = ServeStyleHelper(MS)
            Dim NewEntry As Boolean = False
            ' Example: the master has ".a" and ".b" and the user file has only ".a", so a ".b {"
            ' block with the master body is appended and the user's own ".a" body stays untouched.
            For Each pair In MSDic
                If Not Style1Dic.ContainsKey(pair.Key) Then
                    NewEntry = True
                    Style1 &= vbCrLf & pair.Key & " {" & vbCrLf & "    " & pair.Value & vbCrLf & "}" & vbCrLf & vbCrLf
                End If
            Next

            ' The file is rewritten only when something was appended, so an up-to-date copy is
            ' left alone.
            If NewEntry = True Then
                File.WriteAllText(ProgramDataFilesPath + Style, Style1)
            End If

            Return Style1
        Else
            ' With no user copy, the master is written out verbatim; on the next call that file is
            ' read and merged instead.
            File.WriteAllText(ProgramDataFilesPath + Style, MS)
            Return MS
        End If
    End Function

    ''' <summary>
    ''' Scans character by character: text outside braces builds the selector name, which is set
    ''' when a "}" is reached, and text inside braces builds the body. A body is stored under the
    ''' current name only when the next "{" opens or the last character is reached. Trace "a {x} b
    ''' {y}": at the first "}" the name becomes "a", at the second "{" the pair ("a","x") is added,
    ''' and at the final "}" the name becomes "b" and ("b","y") is added by the end-of-input check.
    ''' </summary>
    Private Function ServeStyleHelper(ByVal InStr As String) As Dictionary(Of String, String)
        Dim CInStr() = InStr.ToCharArray()
        Dim GetStyle As Boolean
        Dim Comment As Boolean
        Dim StyleDic As New Dictionary(Of String, String)
        Dim TempSB As New StringBuilder
        Dim TempSB1 As New StringBuilder
        Dim StyleName As String = String.Empty

        For a1 As Integer = 0 To CInStr.Length - 1
            ' Brace and comment flags are updated before the character is processed, so the braces
            ' themselves are never appended to a name or body.
            If CInStr(a1) = "{" Then
                GetStyle = True
            ElseIf CInStr(a1) = "}" Then
                GetStyle = False
            ElseIf CInStr(a1) = "/" AndAlso a1 + 1 < CInStr.Length Then
                If CInStr(a1 + 1) = "*" Then
                    Comment = True
                End If
            ElseIf CInStr(a1) = "*" AndAlso a1 + 1 < CInStr.Length Then
                If CInStr(a1 + 1) = "/" Then
                    Comment = False
                End If
            End If

            If Not Comment Then 'Don't process commented out lines.
                If Not GetStyle Then
                    If CInStr(a1) <> "}" Then
                        ' Line breaks are dropped from selector names but kept inside bodies,
                        ' where only the ends are trimmed.
                        If CInStr(a1) <> vbCr AndAlso CInStr(a1) <> vbLf Then
                            TempSB.Append(CInStr(a1))
                        End If
                    Else
                        If TempSB.ToString.Trim <> String.Empty Then
                            StyleName = TempSB.ToString.Trim
                        End If
                        TempSB.Length = 0
                    End If
                ElseIf GetStyle Then
                    If CInStr(a1) <> "{" Then
                        TempSB1.Append((CInStr(a1)))
                    Else
                        If StyleName.Trim <> String.Empty Then
                            If TempSB1.ToString.Trim <> String.Empty Then
                                ' Only the first body seen for a selector is stored; later
                                ' duplicates are ignored.
                                If Not StyleDic.ContainsKey(StyleName) Then
                                    StyleDic.Add(StyleName, TempSB1.ToString.Trim)
                                End If
                            End If
                        End If
                        ' The body buffer is cleared only when a new "{" opens, not at "}", so the
                        ' body survives until it is stored.
                        TempSB1.Length = 0
                    End If
                End If
                ' Without this check, the last rule would never be stored because no further "{"
                ' follows it.
                If a1 = CInStr.Length - 1 Then
                    If StyleName.Trim <> String.Empty Then
                        If TempSB1.ToString.Trim <> String.Empty Then
                            If Not StyleDic.ContainsKey(StyleName) Then
                                StyleDic.Add(StyleName, TempSB1.ToString.Trim)
                            End If
                        End If
                    End If
                End If
            End If
        Next
        Return StyleDic
    End Function

    ''' <summary>
    ''' Builds fixed CSS for the overlay, popup box, inner padding and button rows. The builder
    ''' itself is returned, so callers can append more rules to it.
    ''' </summary>
    Private Function ServePopupStyle() As StringBuilder
        Dim TempSB As New StringBuilder
        TempSB.Append("    .Overlay {" & vbCrLf)
        TempSB.Append("        position:fixed;" & vbCrLf)
        TempSB.Append("        top:0;" & vbCrLf)
        TempSB.Append("        left:0;" & vbCrLf)
        TempSB.Append("        background:rgba(0, 0, 0, 0.05);" & vbCrLf)
        TempSB.Append("        display:none;" & vbCrLf)
        TempSB.Append("    }" & vbCrLf)

        TempSB.Append("    .Outer {" & vbCrLf)
        TempSB.Append("        font-family:Arial,Verdana,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        TempSB.Append("        background:#ECECEC;" & vbCrLf)
        TempSB.Append("        box-shadow:0px 3px 7px #333;" & vbCrLf)
        TempSB.Append("        border-radius:10px;" & vbCrLf)
        TempSB.Append("        -webkit-box-shadow:0px 3px 7px #333;" & vbCrLf)
        TempSB.Append("        -webkit-border-radius:10px;" & vbCrLf)
        TempSB.Append("        -khtml-border-radius:10px;" & vbCrLf)
        TempSB.Append("        z-index:99999999;" & vbCrLf)
        TempSB.Append("        min-width:200px;" & vbCrLf)
        TempSB.Append("        min-height:50px;" & vbCrLf)
        TempSB.Append("        max-width:75%;" & vbCrLf)
        TempSB.Append("        position:fixed;" & vbCrLf)
        TempSB.Append("        display:none;" & vbCrLf)
        TempSB.Append("    }" & vbCrLf)

        TempSB.Append("    .Inner {" & vbCrLf)
        TempSB.Append("        padding:20px;" & vbCrLf)
        TempSB.Append("        color:#000000;" & vbCrLf)
        TempSB.Append("    }" & vbCrLf)

        TempSB.Append("    .aButtons, .aInput {" & vbCrLf)
        TempSB.Append("        margin:20px 10px 0px 10px;" & vbCrLf)
        TempSB.Append("        text-align:center;" & vbCrLf)
        TempSB.Append("    }" & vbCrLf)
        Return TempSB

    End Function

    ''' <summary>
    ''' Backslashes are stripped so the name matches a manifest resource name. When
    ''' _EditJavaScriptFile is set, the file is read from a fixed folder on disk instead. Any
    ''' failure, such as a missing resource producing a Nothing stream, is swallowed, and an empty
    ''' string is returned.
    ''' </summary>
    Private Function Serve_Files1(filename As String) As String
        Dim Contents As String = String.Empty
        filename = filename.Replace("\", String.Empty)
        Try
            If Not _EditJavaScriptFile Then
                Using SR = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(filename))
                    Contents = SR.ReadToEnd()
                End Using
            Else
                Using SR = New StreamReader("C:\Users\DevUser\Documents\Visual Studio\Projects\ProScan\" + filename)
                    Contents = SR.ReadToEnd()
                End Using
            End If
        Catch ex As Exception

        End Try

        Return Contents
    End Function

    ''' <summary>
    ''' Binary counterpart of Serve_Files1 that always reads from the embedded resource. On failure
    ''' it returns Nothing rather than an empty array, so callers must test for Nothing.
    ''' </summary>
    Private Function Serve_Files1_1(filename As String) As Byte()
        Dim Contents As Byte() = Nothing
        filename = filename.Replace("\", String.Empty)
        Try
            Using BR = New BinaryReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(filename))
                Contents = BR.ReadBytes(CInt(BR.BaseStream.Length))
            End Using

        Catch ex As Exception

        End Try

        Return Contents
    End Function

    Private Sub Serve_Files2(ByVal cUserConnection As WebServer_UserConnection, ByVal cHTTPRequestHeaders1 As HTTPRequestHeaders,
                             ByVal Levels As Integer)
        ' Access is granted when no folder password is set, when Levels has bit 8, or when it has
        ' bit 16. For example, with a password set, Levels 9 (1+8) passes, while Levels 3 falls
        ' through to the refusal page.
        If Not (_FileFolderPassword <> String.Empty AndAlso (Levels And 8) <> 8) OrElse (Levels And 16) = 16 Then
            ' Separators are normalised to the platform's before the containment check, so a
            ' backslash in the request cannot slip past it.
            Dim FilePath As String = (_ServFolder + cHTTPRequestHeaders1.FileNameModified).Replace("\"c, Path.DirectorySeparatorChar)
            ' The path is checked before any header is sent, so an escaping path gets only a 404.
            If Not IsInsideServFolder(FilePath) Then
                cUserConnection.SendData(Return404(String.Empty, String.Empty))
                Return
            End If
            Dim cfi As FileInfo = New FileInfo(FilePath)
            ' The 200 header carries the full file size from FileInfo and is sent before the file
            ' is opened.
            cUserConnection.SendData(Return200(cfi.Length.ToString(), GetMimeType(cHTTPRequestHeaders1.FileNameModified)))
            Dim fs As FileStream = Nothing
            ' Chunk size follows the TCP client's receive buffer size.
            Dim buf As Byte() = New [Byte](cUserConnection._TCPClient.ReceiveBufferSize - 1) {}
            Dim received As Integer
            Dim totalSent As Long
            Try
                fs = New FileStream(FilePath, FileMode.Open, FileAccess.Read)
                Dim SkipMP3FrameHeader As Boolean = False
                Dim MP3Index As Integer
                ' The loop counts bytes read from the file, not bytes sent, so it ends when the
                ' whole file has been consumed.
                While (totalSent < fs.Length)
                    ' Checked once per chunk so a server shutdown stops the transfer between
                    ' writes.
                    If _ServerRunning = False Then
                        fs.Close()
                        Return
                    End If
                    received = fs.Read(buf, 0, buf.Length)
                    Dim SendLength As Integer = received
                    ' For .mp3 files, the first chunk only is scanned for the first frame sync,
                    ' and everything before it is dropped. Example: with 8192 bytes read and a
                    ' sync at offset 10, 8182 bytes are sent.
                    If cHTTPRequestHeaders1.FileNameModified.ToLower.EndsWith(".mp3") Then
                        If Not SkipMP3FrameHeader Then
                            '0xFF 0xF(anything)
                            For BufIndex As Integer = 0 To buf.Length - 1
                                If BufIndex + 1 < buf.Length Then
                                    If buf(BufIndex) = 255 Then
                                        If (buf(BufIndex + 1) And 240) = 240 Then
                                            MP3Index = BufIndex
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next
                            ' An index of 0 covers both a sync at the very start and no sync
                            ' found; either way the chunk is sent whole.
                            If MP3Index > 0 Then
                                Dim ModBytes(buf.Length - MP3Index - 1) As Byte
                                Buffer.BlockCopy(buf, MP3Index, ModBytes, 0, buf.Length - MP3Index)
                                ' buf is replaced by the shorter array, so later reads use that
                                ' smaller length.
                                buf = ModBytes
                                SendLength = received - MP3Index
                            End If

                            ' Set whether or not bytes were trimmed, so the scan runs only once
                            ' per file.
                            SkipMP3FrameHeader = True
                        End If
                    End If

                    ' A short read is copied to an exact-size array so stale bytes left from
                    ' earlier reads are not sent.
                    If SendLength < buf.Length Then
                        Dim LastBytes(SendLength - 1) As Byte
                        Buffer.BlockCopy(buf, 0, LastBytes, 0, SendLength)
                        cUserConnection.SendData(LastBytes)
                    Else
                        cUserConnection.SendData(buf)
                    End If
                    ' Adds the bytes read, including any MP3 bytes skipped, to keep the count
                    ' aligned with the file position.
                    totalSent += received
                End While
            Catch ex As Exception
                ' By this point the 200 header has gone out, so the client receives a truncated
                ' body. The error is reported under GUI code 51 with the "WS" tag.
                RaiseEvent UpdateGUI(51, New String() {"WS", "Error Code 6"})
                If fs IsNot Nothing Then
                    fs.Close()
                End If
            End Try
            If fs IsNot Nothing Then
                fs.Close()
            End If
        Else
            Dim TempSB As New StringBuilder
            TempSB.Append("<h1>Unable To Access Folders & Files</h1>" + vbCrLf)
            TempSB.Append("<hr>" + vbCrLf)
            TempSB.Append("<h4>Possible Reasons:  </h4>" + vbCrLf)
            TempSB.Append("<ul>" + vbCrLf)
            TempSB.Append("<li>Not logged in.</li>" + vbCrLf)
            TempSB.Append("</ul>" + vbCrLf)
            TempSB.Append("&nbsp;<a href='javascript:history.back(1)'>Back</a>" + vbCrLf)
            TempSB.Append("<hr>" + vbCrLf)
            cUserConnection.SendData(ReturnCustomMessage(TempSB.ToString))
        End If
    End Sub

    ''' <summary>
    ''' Both paths are resolved to absolute form, which collapses ".." segments, and then compared
    ''' by prefix without regard to case. The trailing separator stops "C:\Serve" from matching
    ''' "C:\ServeOther\x". An empty _ServFolder means the current directory. Any exception from path
    ''' resolution yields False.
    ''' </summary>
    Private Function IsInsideServFolder(ByVal FilePath As String) As Boolean
        Try
            Dim BaseFull As String = Path.GetFullPath(If(String.IsNullOrEmpty(_ServFolder), ".", _ServFolder))
            If Not BaseFull.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                BaseFull &= Path.DirectorySeparatorChar
            End If
            Dim TargetFull As String = Path.GetFullPath(FilePath)
            Return TargetFull.StartsWith(BaseFull, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads a text file under ProgramDataFilesPath without altering the name; returns an empty
    ''' string on any error.
    ''' </summary>
    Private Function Serve_Files3(filename As String) As String
        Dim Contents As String = String.Empty
        Try
            Using SR = New StreamReader(ProgramDataFilesPath + filename)
                Contents = SR.ReadToEnd()
            End Using
        Catch ex As Exception

        End Try
        Return Contents
    End Function

    ''' <summary>
    ''' Sends headers without a length, then a single URL line. The base comes from _StreamNameDic,
    ''' keyed by the client IP without its port, or else from the Host header plus the configured
    ''' port. The scheme follows the connection's SSL state.
    ''' </summary>
    Private Sub ServeStreamName(ByVal cUserConnection As WebServer_UserConnection, ByVal cHTTPRequestHeaders1 As HTTPRequestHeaders, ByVal Levels As Integer)
        Dim TempSB As New StringBuilder
        TempSB.Append("HTTP/1.1 200 OK" + vbCrLf)
        TempSB.Append("Server: ProScan " + VersionNumber + vbCrLf)
        TempSB.Append("Content-Type: audio/x-mpegurl" + vbCrLf)
        TempSB.Append(vbCrLf)

        cUserConnection.SendData(TempSB.ToString)

        Dim SName As String = String.Empty
        Dim SRemoteIP As String = RemovePortIPAddress(cUserConnection.RemoteEndPointIP)
        If _StreamNameDic.ContainsKey(SRemoteIP) Then
            SName = _StreamNameDic(SRemoteIP)
        End If

        If String.IsNullOrEmpty(SName) Then
            If Not cUserConnection.UsingSSL Then
                SName = "http://" + cHTTPRequestHeaders1.Host + ":" + _ServerPort.ToString() + "/"
            Else
                SName = "https://" + cHTTPRequestHeaders1.Host + ":" + _ServerPort.ToString() + "/"
            End If
        End If

        'Add Security Condition
        If _AudioStreamPassword = String.Empty Then
            ' The stream name is URL-encoded, so spaces in it, and the space before any appended
            ' value, arrive encoded.
            cUserConnection.SendData(SName + HttpUtility.UrlEncode(_StreamName) + vbCrLf)
        Else
            ' With a stream password set, the value appended depends on the first level bit that
            ' matches, checked in order 1, 2, 4, 16. If none match, only the headers are sent.
            If (Levels And 1) = 1 Then
                cUserConnection.SendData(SName + HttpUtility.UrlEncode(_StreamName & " " & PSS.a8(_AudioStreamPassword, PSS.a17("32WG26421R451WPc68632Mq9"), PSS.a17("37G26D45"))) + vbCrLf)
            ElseIf _AudioStreamPassword = String.Empty AndAlso _ScannerMonitorPassword = String.Empty Then
                cUserConnection.SendData(SName + HttpUtility.UrlEncode(_StreamName) + vbCrLf)
            ElseIf (Levels And 2) = 2 Then
                cUserConnection.SendData(SName + HttpUtility.UrlEncode(_StreamName & " " & PSS.a8(_ScannerMonitorPassword, PSS.a17("32WG26421R451WPc68632Mq9"), PSS.a17("37G26D45"))) + vbCrLf)
            ElseIf (Levels And 4) = 4 Then
                cUserConnection.SendData(SName + HttpUtility.UrlEncode(_StreamName & " " & PSS.a8(_ScannerControlPassword, PSS.a17("32WG26421R451WPc68632Mq9"), PSS.a17("37G26D45"))) + vbCrLf)
            ElseIf (Levels And 16) = 16 Then
                cUserConnection.SendData(SName + HttpUtility.UrlEncode(_StreamName & " " & PSS.a8(_MasterPassword, PSS.a17("32WG26421R451WPc68632Mq9"), PSS.a17("37G26D45"))) + vbCrLf)
            End If
        End If
    End Sub

    Private Sub ServeAudioStream(ByVal cUserConnection As WebServer_UserConnection, ByVal cHTTPRequestHeaders1 As HTTPRequestHeaders, ByVal Type As Integer)
        If _AudioStreamPassword <> String.Empty Then
            If Type <> 2 Then
                ' Mid is 1-based, so this skips the stream name plus one separator character. For
                ' example, with stream name "Scan" and FileName "Scan xyz", reading starts at
                ' position 6 and yields "xyz".
                Dim param As String = Mid(cHTTPRequestHeaders1.FileName, _StreamName.Length + 2).Trim
                Dim SWord As String = PSS.a9(param, PSS.a17("32WG26421R451WPc68632Mq9"), PSS.a17("37G26D45")).Trim()
                ' If the PSS.a9 result is empty, the raw text is compared instead, so a plain
                ' password in the URL is also accepted.
                If SWord = String.Empty Then SWord = param
                ' Binary StrComp makes these checks case-sensitive despite Option Compare Text.
                ' Any of the four passwords is accepted, and Type 2 (HTML5 player) skips the check
                ' entirely.
                If SWord.Trim = String.Empty OrElse (StrComp(SWord, _AudioStreamPassword, CompareMethod.Binary) <> 0 AndAlso StrComp(SWord, _ScannerMonitorPassword, CompareMethod.Binary) <> 0 AndAlso
                   StrComp(SWord, _ScannerControlPassword, CompareMethod.Binary) <> 0 AndAlso StrComp(SWord, _MasterPassword, CompareMethod.Binary) <> 0) Then
                    cUserConnection.SendData(ReturnIncorrectPassword())
                    Exit Sub
                End If
            End If
        End If

        ' When the source is "URL", both the TCP and UDP links must be up; otherwise the request
        ' gets a 404.
        If (WaveInIDWS = "URL" AndAlso (Not URLAudioTCPConnected OrElse Not URLAudioUDPConnected)) Then
            cUserConnection.SendData(Return404(String.Empty, String.Empty))
            Exit Sub
        End If

        ' A _MaxConn of zero or less means no cap; at or above the cap the request gets a 403.
        If _MaxConn > 0 Then
            If CurrentListenersWS >= _MaxConn Then
                cUserConnection.SendData(Return403())
                Exit Sub
            End If
        End If

        'Stream MP3 Section
        Select Case Type
            Case 2 'HTML5 Player
                cHTTPRequestHeaders1.UserAgent = "HTML - Player"
        End Select

        Dim TempSB As New StringBuilder
        TempSB.Append("HTTP/1.1 200 OK" + vbCrLf)
        TempSB.Append("Content-Type: audio/mpeg" + vbCrLf)
        TempSB.Append("icy-br:" + _mp3BitRate.ToString() + vbCrLf)
        TempSB.Append("icy-description:" + _StreamDesc + vbCrLf)
        TempSB.Append("icy-genre:Scanner" + vbCrLf)
        TempSB.Append("icy-name:" + _StreamName + vbCrLf)
        TempSB.Append("icy-pub:1" + vbCrLf)
        TempSB.Append("icy-url:" + _WebSite + vbCrLf)
        TempSB.Append("Server: ProScan " + VersionNumber + vbCrLf)
        TempSB.Append("Cache-Control: no-cache" + vbCrLf)
        ' Metadata is advertised only when the client's Icy-MetaData header contains "1".
        ' RealMedia and RealPlayer agents get a fixed 16000 interval, and other clients get
        ' METADATAINTERVAL. The value is also recorded on the connection.
        If cHTTPRequestHeaders1.IcyMetaData.Contains("1") Then
            If cHTTPRequestHeaders1.UserAgent.Contains("RealMedia") OrElse cHTTPRequestHeaders1.UserAgent.Contains("RealPlayer") Then
                TempSB.Append("icy-metaint:16000" + vbCrLf)
                cUserConnection.MetaDataInterval = 16000
            Else
                TempSB.Append("icy-metaint:" + METADATAINTERVAL.ToString() + vbCrLf)
                cUserConnection.MetaDataInterval = METADATAINTERVAL
            End If
        End If

        TempSB.Append(vbCrLf)

        cUserConnection.SendData(TempSB.ToString)
        ' User agent and MediaPlayer are recorded after the headers go out and before the listener
        ' is counted.
        cUserConnection.UserAgent = cHTTPRequestHeaders1.UserAgent
        cUserConnection.MediaPlayer = True

        'Update GUI
        CurrentListenersWS += 1
        PeakListenersParse(CurrentListenersWS, PeakListenersWS)
        RaiseEvent UpdateGUI(103, CurrentListenersWS)
        RaiseEvent UpdateGUI(51, New String() {"WS", "Client On-Line - IP: " + cUserConnection.RemoteEndPointIP + " - Client: " + cUserConnection.UserAgent})
        RaiseEvent UpdateGUI(7, GetCurrentDateTime(2) + "," + cUserConnection.RemoteEndPointIP + "," + cUserConnection.UserAgent + "," + cUserConnection.Instance.ToString())

        cUserConnection.SendAudio()
    End Sub
#End Region
End Class
