Option Compare Text

Imports System.Text
Imports System.Collections.Concurrent
Imports Newtonsoft.Json
Imports System.Web
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Net.Sockets
Imports System.Net.Security
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Class WebServer
    Implements IDisposable


    Private ReadOnly _WebSocketLevels As New System.Runtime.CompilerServices.ConditionalWeakTable(Of WebServer_UserConnection, Object)

    Private Sub ProcessData(ByVal cUserConnection As WebServer_UserConnection, ByVal cHTTPRequestHeaders1 As HTTPRequestHeaders, ByVal HTTPRequestHeadersDict1 As SortedDictionary(Of String, String), ByVal Bytes() As Byte)
        Dim sDataOut As New StringBuilder

        If Bytes.Length > 1 AndAlso Bytes(1) > 127 Then 'a websocket data frame sends the MSB first byte .rather than last byte at the end of the frame
            'data send to from the client javascript to the server
            Select Case Bytes(0) And 15 'data framing byte hard coded to non-FIN + text data
                Case 1  'text data 0x1
                    Dim DecodedBytes() As Byte = DecodePayload(Bytes)
                    If DecodedBytes IsNot Nothing Then
                        Dim sData As String = Encoding.UTF8.GetString(DecodedBytes)
                        Dim s() As String = sData.Split(","c)

                        Select Case s(0)
                            Case "T" 'client requested a ping. This mechanism keeps the connection open for older versions of IE.
                                'sData = continue appending the letter A to the data, up to a 16-bit frame's length
                                Dim NumTimes As Integer
                                If s.Length > 1 AndAlso Integer.TryParse(s(1), NumTimes) AndAlso NumTimes <= UShort.MaxValue Then
                                    Dim StringB As New StringBuilder
                                    For count = 1 To NumTimes
                                        StringB.Append("A")
                                    Next
                                    cUserConnection.SendData("T," & StringB.ToString)
                                End If

                            Case "M" 'client page has been started
                                'sData = M,Instance,WebPageDisplayMode,
                                Static InstanceList As New List(Of String)
                                cUserConnection.WebPageDisplayModes = s(2)

                                'For flexibility, keep running instance of the web page operating. Only use the first instance of the web page to open a connection.
                                cUserConnection.WebPageInstance = s(1)
                                If InstanceList.Contains(cUserConnection.RemoteEndPointIP & cUserConnection.WebPageInstance) = False Then
                                    InstanceList.Add(cUserConnection.RemoteEndPointIP & cUserConnection.WebPageInstance)
                                    If InstanceList.Count >= METADATAINTERVAL Then InstanceList.RemoveAt(0)
                                    RaiseEvent UpdateGUI(51, {"WS", "Client On-Line - IP: " & cUserConnection.RemoteEndPointIP & " - Client: " & cUserConnection.UserAgent})
                                    RaiseEvent UpdateGUI(7, GetCurrentDateTime(2) & "," & cUserConnection.RemoteEndPointIP & "," & cUserConnection.UserAgent & "," & CStr(cUserConnection.Instance))
                                End If

                            Case "C" 'Control events
                                Dim LevelObj As Object = Nothing
                                Dim WebSocketLevel As Integer = 0
                                If _WebSocketLevels.TryGetValue(cUserConnection, LevelObj) Then WebSocketLevel = CInt(LevelObj)
                                ProcessControl(RemoveElementFromString(sData, {0, 1}, False), WebSocketLevel) 'sData = C,Control_On_Off_CB,Value,
                            Case "D"  'disconnect
                                ProcessDisconnect(s(1)) 'sData = D,,,
                            Case "A" 'Acknowledge
                                Select Case s(1)
                                    Case "P"
                                        cUserConnection.LastPanels.Clear()
                                    Case "D"
                                        cUserConnection.LastDisplays.Clear()
                                    Case "F"
                                        cUserConnection.LastFrequencies.Clear()
                                    Case Else
                                        'Client should acknowledge on what data needs to be sent to it
                                End Select
                            Case Else
                                'unknown event from the client
                                cUserConnection.SendData("E" & sData)
                        End Select

                        Exit Sub
                    End If

                Case 8  '0x8 = close connection
                    cUserConnection.SendData({&H88, 0})
                    OnConnectionClose(cUserConnection)
                    Exit Sub
            End Select
        End If

        sDataOut.Clear()

        If cUserConnection.RedirectHTTPS Then
            'send a redirect to the client browser on a http and non-websocket request and the http port is normally 80
            cUserConnection.RedirectHTTPS = False
            cUserConnection.SendData(Return302("https://" & cHTTPRequestHeaders1.Host & ":" & _ServerPort))

        ElseIf cHTTPRequestHeaders1.FileNameModified.Contains("..") OrElse (cHTTPRequestHeaders1.FileNameModified.Contains("\.") AndAlso
               Not (cHTTPRequestHeaders1.FileNameModified.StartsWith("\.well-known\acme-challenge\") AndAlso cHTTPRequestHeaders1.FileNameModified.IndexOf("\.", 1) < 0)) Then
            'block any attempt at cross directory sharing bypassing password protection
            sDataOut = ServeWebPage(cHTTPRequestHeaders1, GetLevelsFromCookiesandValidatePasswords(cHTTPRequestHeaders1.Cookie))
            cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/html"))
            cUserConnection.SendData(sDataOut.ToString)

        Else
            sDataOut.Clear()

            If cHTTPRequestHeaders1.Method.Equals("POST") Then
                ProcessDataPOST(cUserConnection, cHTTPRequestHeaders1)

            ElseIf cHTTPRequestHeaders1.SecWebSocketKey <> String.Empty Then
                'This WebSocket connection.
                _WebSocketLevels.Remove(cUserConnection)
                _WebSocketLevels.Add(cUserConnection, CObj(GetLevelsFromCookiesandValidatePasswords(cHTTPRequestHeaders1.Cookie)))
                cUserConnection.SendData(Return101(cHTTPRequestHeaders1.SecWebSocketKey))

            ElseIf cHTTPRequestHeaders1.FileNameModified.StartsWith("\r_u-") Then
                'WebPage to server - requesting updates in the data
                sDataOut = ProcessResponseUpdate(cHTTPRequestHeaders1.FileNameModified)
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/html"))
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.StartsWith("\?disconnect=") Then
                'This is a diconnect
                ProcessDisconnect(cHTTPRequestHeaders1.FileNameModified)
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/html"))
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.StartsWith("\?server_location=") Then
                Dim IP As String = RemovePortIPAddress(cUserConnection.RemoteEndPointIP)
                If _StreamNameDic.ContainsKey(IP) = False Then _StreamNameDic.Add(IP, cHTTPRequestHeaders1.FileNameModified.Replace("\?server_location=", String.Empty).Replace("\", "/"))
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/html"))
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.StartsWith("\?control=") Then
                ProcessControl(cHTTPRequestHeaders1.FileNameModified, GetLevelsFromCookiesandValidatePasswords(cHTTPRequestHeaders1.Cookie))
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/html"))
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.Equals("\favicon.ico") Then
                Dim IconBytes() As Byte = System.Convert.FromBase64String(GetFavoriteIcon())
                cUserConnection.SendData(Return200(IconBytes.Length.ToString, "image/x-icon"))
                cUserConnection.SendData(IconBytes)

            ElseIf cHTTPRequestHeaders1.FileNameModified.Equals("\style1.css") Then
                'This is a stylesheet
                sDataOut.Append(ServeStyle("ws_master_style.css", "style1.css"))
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/css"))
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.Equals("\popup.css") Then
                sDataOut = ServePopupStyle()
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/css"))
                cUserConnection.SendData(sDataOut.ToString)

                'This serves ws_main.js and ws_main.js.map
            ElseIf cHTTPRequestHeaders1.FileNameModified.StartsWith("\ws_main.js") Then
                sDataOut = ServeMainScript(cHTTPRequestHeaders1.FileNameModified)
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/javascript"))
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.Equals("\style_explorer.css") Then
                'This is a stylesheet
                sDataOut.Append(ServeStyle("ws_master_style_explorer.css", "style_explorer.css"))
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/css"))
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.Equals("\ws_serv_folders_files.js") Then
                sDataOut.Append(ServeFiles_Get_Files(True, cHTTPRequestHeaders1.FileNameModified))
                cUserConnection.SendData(Return200(0, "text/javascript")) 'server can't determine the byte length
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.StartsWith("\?get_folders_files") Then
                sDataOut.Append(ServeFiles_Get_Files(False, cHTTPRequestHeaders1.FileNameModified))
                cUserConnection.SendData(Return200(0, "text/html")) 'server can't determine the byte length
                cUserConnection.SendData(sDataOut.ToString)

            ElseIf cHTTPRequestHeaders1.FileNameModified.EndsWith(".js") Then
                Dim FileBytes() As Byte = Serve_Files1_1(cHTTPRequestHeaders1.FileNameModified)
                cUserConnection.SendData(Return200(FileBytes.Length.ToString, "text/javascript; charset=utf-8"))
                cUserConnection.SendData(FileBytes)

            ElseIf cHTTPRequestHeaders1.FileNameModified.EndsWith(".js.map") Then
                Dim FileBytes() As Byte = Serve_Files1_1(cHTTPRequestHeaders1.FileNameModified)
                cUserConnection.SendData(Return200(FileBytes.Length.ToString, "application/json"))
                cUserConnection.SendData(FileBytes)

            ElseIf cHTTPRequestHeaders1.FileNameModified.StartsWith("\" & _StreamName, StringComparison.OrdinalIgnoreCase) AndAlso cHTTPRequestHeaders1.FileNameModified.EndsWith(".m3u", StringComparison.OrdinalIgnoreCase) Then
                'This a .m3u requesting the audio stream
                ServeStreamName(cUserConnection, cHTTPRequestHeaders1, GetLevelsFromCookiesandValidatePasswords(cHTTPRequestHeaders1.Cookie))

            ElseIf cHTTPRequestHeaders1.FileNameModified.Equals("\" & _StreamName, StringComparison.OrdinalIgnoreCase) OrElse
                   cHTTPRequestHeaders1.FileNameModified.StartsWith("\" & _StreamName & " ", StringComparison.OrdinalIgnoreCase) Then
                'This is an HTTP request
                'This is the streaming audio itself
                ServeAudioStream(cUserConnection, cHTTPRequestHeaders1, SyncClass.StreamHTTP)

            ElseIf cHTTPRequestHeaders1.FileNameModified.Equals("\HTMLAudioPlayer" & _StreamName, StringComparison.OrdinalIgnoreCase) Then
                'Web Page has decided to use <Audio Controls> with a .mp3
                ServeAudioStream(cUserConnection, cHTTPRequestHeaders1, SyncClass.StreamHTML)

                'Serve requested files - can be added to in the Serve_Files1 subroutine
            ElseIf _ServFolder <> String.Empty AndAlso IO.File.Exists((_ServFolder & cHTTPRequestHeaders1.FileNameModified).Replace("\"c, IO.Path.DirectorySeparatorChar)) Then
                Serve_Files2(cUserConnection, cHTTPRequestHeaders1, GetLevelsFromCookiesandValidatePasswords(cHTTPRequestHeaders1.Cookie))

            ElseIf cHTTPRequestHeaders1.FileNameModified.Equals("\?") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?all") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?parameters") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?server version") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?server time") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?77title") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?stream description") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?home page") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?comments") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?stream name") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?current listeners") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?peak listeners") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?channels") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?samples per second") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?mp3 bitrate") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner type") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner activity") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner frequency") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner tone") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner talk group") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner system name") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner group name") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner channel name") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?scanner uid") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?metadata") OrElse
                    cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?remote address") OrElse cHTTPRequestHeaders1.FileNameModified.ToLower.Equals("\?remote port") Then
                sDataOut.Append(ServeParameters(cUserConnection, cHTTPRequestHeaders1, HTTPRequestHeadersDict1))

                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/html"))
                cUserConnection.SendData(sDataOut.ToString)

                'verification key for letsencrypt
            ElseIf cHTTPRequestHeaders1.FileNameModified.StartsWith("\.well-known\acme-challenge\") Then
                Try
                    sDataOut.Append(Serve_Files3(cHTTPRequestHeaders1.FileNameModified))
                    cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/plain"))
                    cUserConnection.SendData(sDataOut.ToString)
                Catch ex As Exception
                    cUserConnection.SendData(Return404(String.Empty, String.Empty))
                End Try

            ElseIf cHTTPRequestHeaders1.FileNameModified.EndsWith(".html") Then
                'This is an HTML file to be returned to the client
                sDataOut.Append(IO.File.ReadAllText(ProgramDataFilesPath & cHTTPRequestHeaders1.FileNameModified))
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/html"))
                cUserConnection.SendData(sDataOut.ToString)

            Else
                'Let the Java Script "route" the request
                sDataOut = ServeWebPage(cHTTPRequestHeaders1, GetLevelsFromCookiesandValidatePasswords(cHTTPRequestHeaders1.Cookie))
                cUserConnection.SendData(Return200(sDataOut.Length.ToString, "text/html"))
                cUserConnection.SendData(sDataOut.ToString)

            End If
        End If
    End Sub

    Private Function GetLevelsFromCookiesandValidatePasswords(ByVal Cookie As String) As Integer
        Dim SplitLines() As String = Cookie.Split(";"c)

        Dim IsValidAudioPass, IsValidMonitorPass, IsValidControlPass, IsValidFileAccessPass, IsValidMasterPass As Boolean
        For Each S1 In SplitLines
            S1 = S1.Trim
            If S1.StartsWith("ws1=") Then
                If PSS.Decrypt_String(S1.Replace("ws1=", String.Empty), PSS.DecodeText("32EI70789D819CFi53454Ou9"), PSS.DecodeText("37G26D45")) = _AudioStreamPassword Then IsValidAudioPass = True
            ElseIf S1.StartsWith("ws2=") Then
                If PSS.Decrypt_String(S1.Replace("ws2=", String.Empty), PSS.DecodeText("32EI70789D819CFi53454Ou9"), PSS.DecodeText("37G26D45")) = _ScannerMonitorPassword Then IsValidMonitorPass = True
            ElseIf S1.StartsWith("ws3=") Then
                If PSS.Decrypt_String(S1.Replace("ws3=", String.Empty), PSS.DecodeText("32EI70789D819CFi53454Ou9"), PSS.DecodeText("37G26D45")) = _ScannerControlPassword Then IsValidControlPass = True
            End If
            If S1.StartsWith("ws4=") Then
                If PSS.Decrypt_String(S1.Replace("ws4=", String.Empty), PSS.DecodeText("32EI70789D819CFi53454Ou9"), PSS.DecodeText("37G26D45")) = _FileFolderPassword Then IsValidFileAccessPass = True
            End If
            If S1.StartsWith("ws5=") Then
                If PSS.Decrypt_String(S1.Replace("ws5=", String.Empty), PSS.DecodeText("32EI70789D819CFi53454Ou9"), PSS.DecodeText("37G26D45")) = _MasterPassword Then IsValidMasterPass = True
            End If
        Next

        Return CInt(IIf(IsValidAudioPass = True, 1, 0)) Or CInt(IIf(IsValidMonitorPass = True, 2, 0)) Or CInt(IIf(IsValidControlPass = True, 4, 0)) Or CInt(IIf(IsValidFileAccessPass = True, 8, 0)) Or CInt(IIf(IsValidMasterPass = True, 16, 0))
    End Function

    Private Sub ProcessDataPOST(ByVal cUserConnection As WebServer_UserConnection, ByVal cHTTPRequestHeaders1 As HTTPRequestHeaders)
        If cHTTPRequestHeaders1.X_Custom_Header.Contains("login=Log In") Then
            'This is the result of a login request
            Dim S() As String = cHTTPRequestHeaders1.X_Custom_Header.Split(New String() {"&login="}, StringSplitOptions.None)
            If S.Length = 2 AndAlso S(1) = "Log In" Then
                Dim iIndexPwd As Integer = InStr(S(0), "password=", CompareMethod.Text)
                If iIndexPwd > 0 Then
                    Dim sPass As String = Mid(S(0), iIndexPwd + 9).Trim
                    If sPass.Trim <> String.Empty Then
                        Dim Level As Integer = Authenticate(sPass)
                        If Level = 0 Then
                            Dim Msg As String = "Incorrect Password"
                            cUserConnection.SendData(Return200(Msg.Length.ToString, "text/html"))
                            cUserConnection.SendData(Msg)
                        Else
                            cUserConnection.SendData(Return303(cHTTPRequestHeaders1, PSS.Encrypt_String(sPass, PSS.DecodeText("32EI70789D819CFi53454Ou9"), PSS.DecodeText("37G26D45")), Level))
                        End If
                        Exit Sub
                    End If
                End If
            End If
        ElseIf cHTTPRequestHeaders1.X_Custom_Header.Contains("logout=Log Out") Then 'this is a logout request
            cUserConnection.SendData(Return303(cHTTPRequestHeaders1, String.Empty, 0))
            Exit Sub
        End If
        cUserConnection.SendData(Return303(cHTTPRequestHeaders1, String.Empty, -1))
    End Sub

    Private Sub KnobPressThread(obj As Object)

        Select Case ScannerClass
            Case 2, 5
                Select Case CStr(obj)
                    Case "ScannerKnob1"
                        VirtualScanner1.FrontPanel_DMA1.ScannerKnob1.KnobPressed = True
                        Thread.Sleep(500)
                        VirtualScanner1.FrontPanel_DMA1.ScannerKnob1.KnobPressed = False
                    Case "ScannerKnob2"
                        'goes into menu and rotates until something is selected
                    Case "ScannerKnob3"
                        VirtualScanner1.FrontPanel_DMA1.ScannerKnob3.KnobPressed = True
                        Thread.Sleep(500)
                        VirtualScanner1.FrontPanel_DMA1.ScannerKnob3.KnobPressed = False
                End Select
            Case 3
                Select Case CStr(obj)
                    Case "ScannerKnob1"
                        VirtualScanner1.FrontPanel_HP1.ScannerKnob1.KnobPressed = True
                        Thread.Sleep(500)
                        VirtualScanner1.FrontPanel_HP1.ScannerKnob1.KnobPressed = False
                    Case "ScannerKnob2"
                        'goes into menu and rotates until something is selected
                    Case "ScannerKnob3"
                        VirtualScanner1.FrontPanel_HP1.ScannerKnob3.KnobPressed = True
                        Thread.Sleep(500)
                        VirtualScanner1.FrontPanel_HP1.ScannerKnob3.KnobPressed = False
                End Select
            Case 4
                Select Case CStr(obj)
                    Case "ScannerKnob3"
                        VirtualScanner1.FrontPanel_SDS1.ScannerKnob3.KnobPressed = True
                        Thread.Sleep(500)
                        VirtualScanner1.FrontPanel_SDS1.ScannerKnob3.KnobPressed = False
                End Select
        End Select
    End Sub

    Private Function ProcessResponseUpdate(ByVal InData As String) As StringBuilder
        Static ClientShutdown As Boolean
        Dim sb As New StringBuilder
        Dim sOut As String
        Dim CheckSum As Integer
        Dim LocalDelay As Integer = ExtractMetadateDelay(InData)
        'server to page - periodic updates

        If InData.Contains("r_u-0") OrElse InData.Contains("r_u-1") OrElse InData.Contains("r_u-2") OrElse InData.Contains("r_u-3") Then
            If ClientShutdown = False Then
                sb.Append("Server Restarted" & vbCrLf)
            Else
                sb.Append("" & vbCrLf)  'tcp parser requires an empty line to complete request
            End If
            ClientShutdown = True

            If InData.Contains("r_u-1") OrElse InData.Contains("r_u-2") OrElse InData.Contains("r_u-3") Then
                'Changes every 1000ms (second)
                Dim Mute As String = String.Empty
                Mute = VirtualScanner1.Mute_CheckBox.Checked.ToString.ToLower
                sOut = CStr(CurrentListenersWS) & "," & PeakListenersWS & "," &
                       MetaDataWebPageWS.Replace(vbCrLf, " ").Replace(",", "Chr(44)") & "," &
                       "ST=" & _RadioType.ToString & "," & Mute
                CheckSum = Calc_checksum(sOut)
                If InData.Contains(",M=" & CheckSum) Then
                    sb.Append(CheckSum & vbCrLf)
                Else
                    sb.Append(sOut & vbCrLf)
                End If

                If InData.Contains("r_u-2") OrElse InData.Contains("r_u-3") Then
                    'Changes every 2000ms (2 seconds)
                    sOut = CStr(fMain.UpdateGUI(35, Nothing))
                    CheckSum = Calc_checksum(sOut)
                    If InData.Contains(",P=" & CheckSum) Then
                        sb.Append(CheckSum & vbCrLf)
                    Else
                        sb.Append(sOut & vbCrLf)
                    End If
                    sOut = CStr(fMain.UpdateGUI(36, Nothing))
                    CheckSum = Calc_checksum(sOut)
                    If InData.Contains(",D=" & CheckSum) Then
                        sb.Append(CheckSum & vbCrLf)
                    Else
                        sb.Append(sOut & vbCrLf)
                    End If
                    sOut = CStr(fMain.UpdateGUI(38, Nothing))
                    CheckSum = Calc_checksum(sOut)
                    If InData.Contains(",F=" & CheckSum) Then
                        sb.Append(CheckSum & vbCrLf)
                    Else
                        sb.Append(sOut & vbCrLf)
                    End If

                    If InData.Contains("r_u-3") Then
                        'Changes every 2000ms (2 seconds)
                        'Media Player Client Info
                        'client (Instance #),Start date/time,Client IP,Client User-Agent
                        Try
                            If _ClientConnections IsNot Nothing AndAlso _ClientConnections.Count > 0 Then
                                For Each PairX In _ClientConnections
                                    Dim UserC = PairX.Value
                                    If UserC IsNot Nothing AndAlso UserC.MediaPlayer = True Then
                                        sb.Append(UserC.Instance & "," & UserC.StartTime & "," & Mid(UserC.RemoteEndPointIP, 1, InStr(UserC.RemoteEndPointIP, ":") - 1) &
                                                  "," & UserC.UserAgent.Replace(",", "-").Replace(vbCrLf, String.Empty) & vbCrLf)
                                    End If
                                Next
                            End If
                        Catch ex As Exception

                        End Try
                    End If

                End If
            End If
        ElseIf InData.Contains("r_u-all") Then
            sb.Append(GetCurrentDateTime(1) & vbCrLf)
            sb.Append(CStr(CurrentListenersWS) & vbCrLf)
            sb.Append(PeakListenersWS & vbCrLf)
            sb.Append(_RadioType.ToString & vbCrLf)
            sb.Append(CStr(ScannerData1.Activity) & vbCrLf)
            sb.Append(ScannerData1.Frequency & vbCrLf)
            sb.Append(ScannerData1.Tone & vbCrLf)
            sb.Append(ScannerData1.TalkGroup & vbCrLf)
            sb.Append(ScannerData1.SystemName & vbCrLf)
            sb.Append(ScannerData1.GroupName & vbCrLf)
            sb.Append(ScannerData1.ChannelName & vbCrLf)
            sb.Append(ScannerData1.UID1 & vbCrLf)
            sb.Append(MetaDataWebPageWS & vbCrLf)
        ElseIf InData.Contains("r_u-Server Time") Then
            sb.Append(GetCurrentDateTime(1) & vbCrLf)
        ElseIf InData.Contains("r_u-Current Listeners") Then
            sb.Append(CStr(CurrentListenersWS) & vbCrLf)
        ElseIf InData.Contains("r_u-Peak Listeners") Then
            sb.Append(PeakListenersWS & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner Type") Then
            sb.Append(_RadioType.ToString & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner Activity") Then
            sb.Append(CStr(ScannerData1.Activity) & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner Frequency") Then
            sb.Append(ScannerData1.Frequency & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner Tone") Then
            sb.Append(ScannerData1.Tone & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner Talk Group") Then
            sb.Append(ScannerData1.TalkGroup & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner System Name") Then
            sb.Append(ScannerData1.SystemName & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner Group Name") Then
            sb.Append(ScannerData1.GroupName & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner Channel Name") Then
            sb.Append(ScannerData1.ChannelName & vbCrLf)
        ElseIf InData.Contains("r_u-Scanner UID") Then
            sb.Append(ScannerData1.UID1 & vbCrLf)
        ElseIf InData.Contains("r_u-Metadata") Then
            sb.Append(MetaDataWebPageWS & vbCrLf)
        End If

        If sb.ToString.EndsWith(vbCrLf) Then
            sb.Length -= 2
        End If
        Return sb
    End Function



    ''' <summary>
    ''' Text with the comma-separated elements at the given positions left out. AddTrailingComma
    ''' puts a comma after the last element that is kept.
    ''' </summary>
    Private Shared Function RemoveElementFromString(ByVal Text As String, ByVal Positions As Integer(), ByVal AddTrailingComma As Boolean) As String
        Dim Kept As IEnumerable(Of String) = Text.Split(","c).Where(Function(p, i) Not Positions.Contains(i))
        Return String.Join(",", Kept) & If(AddTrailingComma, ",", String.Empty)
    End Function

    ''' <summary>
    ''' A front-panel control pressed on the web page: "name" or "\?control=name", with the name of
    ''' the virtual scanner's control. Only a visitor whose Levels hold scanner control (4) may press.
    ''' </summary>
    Private Sub ProcessControl(ByVal Data As String, ByVal Levels As Integer)
        If (Levels And 4) = 0 Then Exit Sub
        Dim Name As String = Data.Replace("\?control=", String.Empty).Split(","c)(0).Trim
        If Name = String.Empty Then Exit Sub
        Main.fMain.BeginInvoke(Sub()
                                   Main.VirtualScanner1.ButtonMouseDown(Name)
                                   Main.VirtualScanner1.ButtonMouseUp(Name)
                               End Sub)
    End Sub

    ''' <summary>
    ''' Closes the client connection whose Instance is given as "n" or "\?disconnect=n".
    ''' </summary>
    Private Sub ProcessDisconnect(ByVal Data As String)
        Dim Instance As ULong
        If Not ULong.TryParse(Data.Replace("\?disconnect=", String.Empty).Trim, Instance) Then Exit Sub
        Dim Connection As WebServer_UserConnection = Nothing
        If _ClientConnections IsNot Nothing AndAlso _ClientConnections.TryGetValue(Instance, Connection) Then OnConnectionClose(Connection)
    End Sub

End Class
