' Builds the raw HTTP error and message responses the server writes to a socket, passes MP3 audio
' to media-player connections, tears down closed connections, and runs the periodic push of
' scanner state to WebSocket page clients. Each response is one string: status line, headers, a
' blank line, then an HTML body whose length fills Content-Length. The connections collection,
' keyed by connection instance, is the shared state: AudioMP3 and both timer passes read it, and
' OnConnectionClose removes from it. ServerTimerEvent runs ServerTimerEvent1 on every tick and
' ServerTimerEvent2 on every hundredth tick. The first pass sends only what changed since the
' previous pass, and the second sends a time and identity message.
Option Compare Text

Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Web
Imports Certes
Imports System.Collections.Concurrent
Imports Newtonsoft.Json.Linq

Partial Public Class WebServer
    Implements IDisposable

    ''' <summary>
    ''' Builds the complete 403 response for a refused connection. The body is fixed text, so the
    ''' result never varies except for the version in the Server header.
    ''' </summary>
    Private Function Return403() As String
        Dim sHtmlBody As New StringBuilder
        Dim sHttpHeaders As New StringBuilder

        sHtmlBody.Append("<!DOCTYPE html>" & vbCrLf)
        sHtmlBody.Append("<html lang='en'>" & vbCrLf)
        sHtmlBody.Append("" & vbCrLf)
        sHtmlBody.Append("<head>" & vbCrLf)
        sHtmlBody.Append("    <meta charset='UTF-8'>" & vbCrLf)
        sHtmlBody.Append("    <title>" & vbCrLf)
        sHtmlBody.Append("        403 Forbidden" & vbCrLf)
        sHtmlBody.Append("    </title>" & vbCrLf)
        sHtmlBody.Append("    <style type='text/css'>" & vbCrLf)
        sHtmlBody.Append("        body {" & vbCrLf)
        sHtmlBody.Append("            font-family: Verdana,Arial,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        sHtmlBody.Append("            font: 14px Arial;" & vbCrLf)
        sHtmlBody.Append("            margin: 50 auto 0 auto;" & vbCrLf)
        sHtmlBody.Append("            width: 600;" & vbCrLf)
        sHtmlBody.Append("            text-align: left;" & vbCrLf)
        sHtmlBody.Append("        }" & vbCrLf)
        sHtmlBody.Append("        h1 {" & vbCrLf)
        sHtmlBody.Append("            font-size: 12pt;" & vbCrLf)
        sHtmlBody.Append("            color:#CC0000;}" & vbCrLf)
        sHtmlBody.Append("        }" & vbCrLf)
        sHtmlBody.Append("    </style>" & vbCrLf)
        sHtmlBody.Append("</head>" & vbCrLf)
        sHtmlBody.Append("" & vbCrLf)
        sHtmlBody.Append("<body>" & vbCrLf)
        sHtmlBody.Append("    <h1>Forbidden</h1>" & vbCrLf)
        sHtmlBody.Append("    <hr>" & vbCrLf)
        sHtmlBody.Append("    <h4>Possible Reasons:</h4>" & vbCrLf)
        sHtmlBody.Append("    <ul>" & vbCrLf)
        sHtmlBody.Append("        <li>Server reached the ""Maximum Connections"" option.</li>" & vbCrLf)
        sHtmlBody.Append("    </ul>" & vbCrLf)
        sHtmlBody.Append("    &nbsp;<a href='javascript:history.back(1)'>Back</a>" & vbCrLf)
        sHtmlBody.Append("    <hr>" & vbCrLf)
        sHtmlBody.Append("    <h5>HTTP Error 403<br>" & vbCrLf)
        sHtmlBody.Append("    <hr>" & vbCrLf)
        sHtmlBody.Append("</body>" & vbCrLf)
        sHtmlBody.Append("</html>" & vbCrLf)

        ' Headers are built after the body so Content-Length is read from the finished builder.
        ' The empty line ends the header block, and Connection: close tells the client the socket
        ' will not carry another request.
        sHttpHeaders.Append("HTTP/1.1 403 Forbidden" & vbCrLf)
        sHttpHeaders.Append("Server: ProScan " & Main.VersionNumber & vbCrLf)
        sHttpHeaders.Append("Content-Type: text/html" & vbCrLf)
        sHttpHeaders.Append("Content-Length: " & sHtmlBody.Length & vbCrLf)
        sHttpHeaders.Append("Connection: close" & vbCrLf)
        sHttpHeaders.Append("" & vbCrLf)

        Return sHttpHeaders.ToString & sHtmlBody.ToString

    End Function

    ''' <summary>
    ''' Picks one of three bodies. A non-empty Foldername wins and Filename is then ignored.
    ''' Otherwise a non-empty Filename gives the file message, and both empty gives the generic one.
    ''' For example, ("", "a.txt") yields "File Not Found" naming a.txt.
    ''' </summary>
    Private Function Return404(ByVal Foldername As String, ByVal Filename As String) As String
        Dim sHtmlBody As New StringBuilder
        Dim sHttpHeaders As New StringBuilder

        sHtmlBody.Append("<!DOCTYPE html>" & vbCrLf)
        sHtmlBody.Append("<html lang='en'>" & vbCrLf)
        sHtmlBody.Append("" & vbCrLf)
        sHtmlBody.Append("<head>" & vbCrLf)
        sHtmlBody.Append("    <meta charset='UTF-8'>" & vbCrLf)
        sHtmlBody.Append("    <title>" & vbCrLf)
        sHtmlBody.Append("        404 Not Found" & vbCrLf)
        sHtmlBody.Append("    </title>" & vbCrLf)
        sHtmlBody.Append("    <style type='text/css'>" & vbCrLf)
        sHtmlBody.Append("        body {" & vbCrLf)
        sHtmlBody.Append("            font-family: Verdana,Arial,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        sHtmlBody.Append("            font: 14px Arial;" & vbCrLf)
        sHtmlBody.Append("            margin: 50 auto 0 auto;" & vbCrLf)
        sHtmlBody.Append("            width: 600;" & vbCrLf)
        sHtmlBody.Append("            text-align: left;" & vbCrLf)
        sHtmlBody.Append("        }" & vbCrLf)
        sHtmlBody.Append("        h1 {" & vbCrLf)
        sHtmlBody.Append("            font-size: 12pt;" & vbCrLf)
        sHtmlBody.Append("            color:#CC0000;}" & vbCrLf)
        sHtmlBody.Append("        }" & vbCrLf)
        sHtmlBody.Append("    </style>" & vbCrLf)
        sHtmlBody.Append("</head>" & vbCrLf)
        sHtmlBody.Append("" & vbCrLf)
        sHtmlBody.Append("<body>" & vbCrLf)
        If Foldername <> String.Empty Then
            sHtmlBody.Append("    <h1>Folder Not Found</h1>" & vbCrLf)
            ' The folder name comes from the request, so it is HTML-encoded before display. A name
            ' such as "<b>" is shown as the text "&lt;b&gt;" rather than being parsed as markup.
            sHtmlBody.Append("    The folder <font color='red'>" & HttpUtility.HtmlEncode(Foldername) & "</font> you are looking for might have been removed, had its name changed, or is temporarily unavailable." & vbCrLf)
            sHtmlBody.Append("    <hr>" & vbCrLf)
            sHtmlBody.Append("    <h4>Try the following:</h4>" & vbCrLf)
            sHtmlBody.Append("    <ul>" & vbCrLf)
            sHtmlBody.Append("        <li>Check that the folder name is spelled correctly.</li>" & vbCrLf)
            sHtmlBody.Append("    </ul>" & vbCrLf)
        Else
            If Filename <> String.Empty Then
                sHtmlBody.Append("    <h1>File Not Found</h1>" & vbCrLf)
                sHtmlBody.Append("    The file <font color='red'>" & HttpUtility.HtmlEncode(Filename) & "</font> you are looking For might have been removed, had its name changed, Or Is temporarily unavailable." & vbCrLf)
                sHtmlBody.Append("    <hr>" & vbCrLf)
                sHtmlBody.Append("    <h4>Try the following:</h4>" & vbCrLf)
                sHtmlBody.Append("    <ul>" & vbCrLf)
                sHtmlBody.Append("        <li>Check that the file name is spelled correctly.</li>" & vbCrLf)
                sHtmlBody.Append("    </ul>" & vbCrLf)
            Else
                sHtmlBody.Append("    <h1>Folder Or File Not Found</h1>" & vbCrLf)
                sHtmlBody.Append("    The folder or file you are looking for might have been removed, had its name changed, or is temporarily unavailable." & vbCrLf)
                sHtmlBody.Append("    <hr>" & vbCrLf)
                sHtmlBody.Append("    <h4>Try the following:</h4>" & vbCrLf)
                sHtmlBody.Append("    <ul>" & vbCrLf)
                sHtmlBody.Append("        <li>Check that the folder or file name is spelled correctly.</li>" & vbCrLf)
                sHtmlBody.Append("    </ul>" & vbCrLf)
            End If
        End If
        sHtmlBody.Append("    &nbsp;<a href='javascript:history.back(1)'>Back</a>" & vbCrLf)
        sHtmlBody.Append("    <h5>HTTP Error 404<br>" & vbCrLf)
        sHtmlBody.Append("    <hr>" & vbCrLf)
        sHtmlBody.Append("</body>" & vbCrLf)
        sHtmlBody.Append("</html>" & vbCrLf)

        sHttpHeaders.Append("HTTP/1.1 404 Not Found" & vbCrLf)
        sHttpHeaders.Append("Server: ProScan " & Main.VersionNumber & vbCrLf)
        sHttpHeaders.Append("Content-Type: text/html" & vbCrLf)
        sHttpHeaders.Append("Content-Length: " & sHtmlBody.Length & vbCrLf)
        sHttpHeaders.Append("Connection: close" & vbCrLf)
        sHttpHeaders.Append("" & vbCrLf)

        Return sHttpHeaders.ToString & sHtmlBody.ToString

    End Function

    ''' <summary>
    ''' Builds a 500 response. sMessage is inserted into the body unencoded, so callers can pass
    ''' HTML. The reporting list is added only when a message is present, and an empty message gets
    ''' two line breaks instead.
    ''' </summary>
    Private Function Return500(ByVal sMessage As String) As String
        Dim sHtmlBody As New StringBuilder
        Dim sHttpHeaders As New StringBuilder

        sHtmlBody.Append("<!DOCTYPE html>" & vbCrLf)
        sHtmlBody.Append("<html lang='en'>" & vbCrLf)
        sHtmlBody.Append("" & vbCrLf)
        sHtmlBody.Append("<head>" & vbCrLf)
        sHtmlBody.Append("    <meta charset='UTF-8'>" & vbCrLf)
        sHtmlBody.Append("    <title>" & vbCrLf)
        sHtmlBody.Append("        500 Internal Server Error" & vbCrLf)
        sHtmlBody.Append("    </title>" & vbCrLf)
        sHtmlBody.Append("    <style type='text/css'>" & vbCrLf)
        sHtmlBody.Append("        body {" & vbCrLf)
        sHtmlBody.Append("            font-family: Verdana,Arial,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        sHtmlBody.Append("            font: 14px Arial;" & vbCrLf)
        sHtmlBody.Append("            margin: 50 auto 0 auto;" & vbCrLf)
        sHtmlBody.Append("            width: 600;" & vbCrLf)
        sHtmlBody.Append("            text-align: left;" & vbCrLf)
        sHtmlBody.Append("        }" & vbCrLf)
        sHtmlBody.Append("        h1 {" & vbCrLf)
        sHtmlBody.Append("            font-size: 12pt;" & vbCrLf)
        sHtmlBody.Append("            color:#CC0000;}" & vbCrLf)
        sHtmlBody.Append("        }" & vbCrLf)
        sHtmlBody.Append("    </style>" & vbCrLf)
        sHtmlBody.Append("</head>" & vbCrLf)
        sHtmlBody.Append("" & vbCrLf)
        sHtmlBody.Append("<body>" & vbCrLf)
        sHtmlBody.Append("    <h1>Internal Server Error</h1>" & vbCrLf)
        sHtmlBody.Append(sMessage & vbCrLf)
        sHtmlBody.Append("    <hr>" & vbCrLf)
        If sMessage <> String.Empty Then
            sHtmlBody.Append("    <ul>" & vbCrLf)
            sHtmlBody.Append("        <li>Cut & Paste this error and email it to the ProScan Web Server developer: <a href='mailto:dev.team@scanner.example?subject=Web Server 505 Error'>dev@scanner.example</a></li>" & vbCrLf)
            sHtmlBody.Append("    </ul>" & vbCrLf)
        Else
            sHtmlBody.Append("    <br><br>" & vbCrLf)
        End If
        sHtmlBody.Append("    &nbsp;<a href='javascript:history.back(1)'>Back</a>" & vbCrLf)
        sHtmlBody.Append("    <h5>HTTP Error 500<br>" & vbCrLf)
        sHtmlBody.Append("    <hr>" & vbCrLf)
        sHtmlBody.Append("</body>" & vbCrLf)
        sHtmlBody.Append("</html>" & vbCrLf)

        sHttpHeaders.Append("HTTP/1.1 500 Internal Server Error" & vbCrLf)
        sHttpHeaders.Append("Server: ProScan " & Main.VersionNumber & vbCrLf)
        sHttpHeaders.Append("Content-Type: text/html" & vbCrLf)
        sHttpHeaders.Append("Content-Length: " & sHtmlBody.Length & vbCrLf)
        sHttpHeaders.Append("Connection: close" & vbCrLf)
        sHttpHeaders.Append("" & vbCrLf)

        Return sHttpHeaders.ToString & sHtmlBody.ToString

    End Function

    ''' <summary>
    ''' Returns headers only, with no body and no Content-Length. With Connection: close, the client
    ''' finds the end of the response when the socket closes.
    ''' </summary>
    Private Function ReturnIncorrectPassword() As String
        Dim sHttpHeaders As New StringBuilder

        sHttpHeaders.Append("HTTP/1.1 403 Forbidden" & vbCrLf)
        sHttpHeaders.Append("Server: ProScan " & Main.VersionNumber & vbCrLf)
        sHttpHeaders.Append("Connection: close" & vbCrLf)
        sHttpHeaders.Append("" & vbCrLf)

        Return sHttpHeaders.ToString

    End Function

    ''' <summary>
    ''' Wraps caller-supplied HTML in a page with a 200 status. The message is not encoded and the
    ''' page has no title element.
    ''' </summary>
    Private Function ReturnCustomMessage(ByVal sMessage As String) As String
        Dim sHtmlBody As New StringBuilder
        Dim sHttpHeaders As New StringBuilder

        sHtmlBody.Append("<!DOCTYPE html>" & vbCrLf)
        sHtmlBody.Append("<html lang='en'>" & vbCrLf)
        sHtmlBody.Append("" & vbCrLf)
        sHtmlBody.Append("<head>" & vbCrLf)
        sHtmlBody.Append("    <meta charset='UTF-8'>" & vbCrLf)
        sHtmlBody.Append("    <style type='text/css'>" & vbCrLf)
        sHtmlBody.Append("        body {" & vbCrLf)
        sHtmlBody.Append("            font-family: Verdana,Arial,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        sHtmlBody.Append("            font: 14px Arial;" & vbCrLf)
        sHtmlBody.Append("            margin: 50 auto 0 auto;" & vbCrLf)
        sHtmlBody.Append("            width: 600;" & vbCrLf)
        sHtmlBody.Append("            text-align: left;" & vbCrLf)
        sHtmlBody.Append("        }" & vbCrLf)
        sHtmlBody.Append("        h1 {" & vbCrLf)
        sHtmlBody.Append("            font-size: 12pt;" & vbCrLf)
        sHtmlBody.Append("            color:#CC0000;}" & vbCrLf)
        sHtmlBody.Append("        }" & vbCrLf)
        sHtmlBody.Append("    </style>" & vbCrLf)
        sHtmlBody.Append("</head>" & vbCrLf)
        sHtmlBody.Append("" & vbCrLf)
        sHtmlBody.Append("<body>" & vbCrLf)
        sHtmlBody.Append(sMessage & vbCrLf)
        sHtmlBody.Append("</body>" & vbCrLf)
        sHtmlBody.Append("</html>" & vbCrLf)

        sHttpHeaders.Append("HTTP/1.1 200 OK" & vbCrLf)
        sHttpHeaders.Append("Server: ProScan " & Main.VersionNumber & vbCrLf)
        sHttpHeaders.Append("Content-Type: text/html" & vbCrLf)
        sHttpHeaders.Append("Content-Length: " & sHtmlBody.Length & vbCrLf)
        sHttpHeaders.Append("Connection: close" & vbCrLf)
        sHttpHeaders.Append("" & vbCrLf)

        Return sHttpHeaders.ToString & sHtmlBody.ToString

    End Function

    ''' <summary>
    ''' Hands one audio chunk to every connection flagged as a media player. It does nothing when
    ''' the server is stopped or no connections exist, and any exception silently ends the pass.
    ''' </summary>
    Public Sub AudioMP3(ByVal Bytes As Byte())
        If _ServerRunning = False Then
            Return
        End If

        Try

            If _ClientConnections Is Nothing OrElse _ClientConnections.Count < 1 Then
                Return
            End If

            ' Enumerating the concurrent collection does not throw if connections are added or
            ' removed meanwhile. A connection added during the loop may or may not receive this
            ' chunk.
            For Each cUserConnection In _ClientConnections
                Dim Value As WebServer_UserConnection = cUserConnection.Value
                If Value IsNot Nothing Then
                    If Value.MediaPlayer = True Then
                        Value.Audio = Bytes
                    End If
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Cleans up one closed connection in four independent Try blocks, so a failure in one step
    ''' does not skip the later ones. The steps run in order: listener count, offline log, removal
    ''' from the collection, then unhooking handlers and disposing.
    ''' </summary>
    Private Sub OnConnectionClose(ByVal cUserConnection As WebServer_UserConnection)
        Try
            If cUserConnection.MediaPlayer = True Then
                ' The count is clamped at zero. For example, a close arriving when the count is
                ' already 0 gives -1, which is reset to 0 before the new value is reported with
                ' code 103.
                Main.CurrentListenersWS -= 1
                If Main.CurrentListenersWS < 0 Then
                    Main.CurrentListenersWS = 0
                End If
                RaiseEvent UpdateGUI(103, Main.CurrentListenersWS)
            End If
        Catch ex As Exception
        End Try

        Try
            If cUserConnection.MediaPlayer = False Then
                ' Page clients are logged only when they carry a page instance. Each IP plus
                ' page-instance pair is logged at most once while it stays in the list below.
                If cUserConnection.WebPageInstance <> String.Empty Then
                    ' A Static local in an instance method persists per WebServer object across
                    ' calls. SyncLock serialises closes arriving on different threads.
                    Static sConnects As New List(Of String)

                    SyncLock sConnects
                    If sConnects.Contains(cUserConnection.RemoteEndPointIP & cUserConnection.WebPageInstance) = False Then
                        Try
                            sConnects.Add(cUserConnection.RemoteEndPointIP & cUserConnection.WebPageInstance)
                        Catch ex As Exception
                        End Try
                        ' Keeps the list bounded: once it reaches METADATAINTERVAL entries the
                        ' oldest is dropped. A pair that has fallen off will be logged again on
                        ' its next close.
                        If sConnects.Count >= METADATAINTERVAL Then
                            sConnects.RemoveAt(0)
                        End If
                        RaiseEvent UpdateGUI(51, New String() {"WS", "Client Off-Line - IP: " & cUserConnection.RemoteEndPointIP & " - Client: " & cUserConnection.UserAgent & " - Duration: " & Common_PS_RF.FormatDuration(cUserConnection.StartTime)})
                        RaiseEvent UpdateGUI(8, cUserConnection.Instance)
                    End If
                    End SyncLock
                End If
            Else
                ' Media-player connections skip the duplicate filter and are logged on every
                ' close.
                RaiseEvent UpdateGUI(51, New String() {"WS", "Client Off-Line - IP: " & cUserConnection.RemoteEndPointIP & " - Client: " & cUserConnection.UserAgent & " - Duration: " & Common_PS_RF.FormatDuration(cUserConnection.StartTime)})
                RaiseEvent UpdateGUI(8, cUserConnection.Instance)
            End If
        Catch ex As Exception
        End Try

        Try
            If _ClientConnections IsNot Nothing Then
                ' TryRemove writes the removed entry back into cUserConnection by reference. If
                ' another thread removed the key between the two calls, the value comes back as
                ' Nothing, and the Nothing check in the next block covers that case.
                If _ClientConnections.ContainsKey(cUserConnection.Instance) = True Then
                    _ClientConnections.TryRemove(cUserConnection.Instance, cUserConnection)
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            If cUserConnection IsNot Nothing Then
                ' Handlers are detached before Dispose so the disposed object raises no further
                ' data or close events into this server.
                RemoveHandler cUserConnection.ConnectionDataReceived, AddressOf OnConnectionDataReceived
                RemoveHandler cUserConnection.ConnectionClose, AddressOf OnConnectionClose
                cUserConnection.Dispose()
                cUserConnection = Nothing
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clears both running flags after a short pause, which makes AudioMP3 return early from then
    ''' on. The GUI log entry carries the optional reason in parentheses.
    ''' </summary>
    Public Sub StopServer(ByVal Message As String)
        Thread.Sleep(50)
        _ServerRunning = False
        _ServerRunning1 = False
        If Message = String.Empty Then
            RaiseEvent UpdateGUI(51, New String() {"WS", "Stopped"})
        Else
            RaiseEvent UpdateGUI(51, New String() {"WS", "Stopped (" & Message & ")"})
        End If
    End Sub

    ''' <summary>
    ''' Counts timer events. It is used only to schedule ServerTimerEvent2 on every hundredth tick.
    ''' </summary>
    Private TimerTicks As Int64

    ''' <summary>
    ''' Elapsed handler. ServerTimerEvent1 runs on every tick, and ServerTimerEvent2 runs when the
    ''' tick count is a multiple of 100, so on ticks 100, 200, 300 and so on.
    ''' </summary>
    Private Sub ServerTimerEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        TimerTicks += 1

        ServerTimerEvent1()

        If TimerTicks Mod 100 = 0 Then
            ServerTimerEvent2()
        End If
    End Sub

    Private Sub ServerTimerEvent1()
        Static Running As Integer = 0
        ' Timer Elapsed events can overlap on pool threads. The first caller swaps Running from 0
        ' to 1, and any tick arriving while it is still 1 returns at once, skipping that pass.
        If Interlocked.CompareExchange(Running, 1, 0) <> 0 Then
            Return
        End If

        Try

            If _ClientConnections IsNot Nothing AndAlso _ClientConnections.Count > 0 Then


                Dim sPanel As String
                Dim sDisplay As String
                Dim sFrequencies As String
                Dim sScanTable As String
                Dim sSatellite As String

                ' Static last-sent snapshots shared by all clients and kept per server instance.
                ' They start empty, so the first pass with non-empty data counts as a change. A
                ' client connecting later receives a section only when that section next changes.
                Static sSentPanel As String = String.Empty
                Static sSentDisplay As String = String.Empty
                Static sSentFrequency As String = String.Empty
                Static sSentSatellite As String = String.Empty
                Static sSentScanTable As String = String.Empty

                Static sSentMute As String = String.Empty

                ' Four lines: current listeners, peak listeners, page metadata, and the radio
                ' type. Line breaks in the metadata become spaces, and commas become the literal
                ' text "Chr(44)" so they cannot add fields. For example, "A, B" becomes "AChr(44)
                ' B".
                sSatellite = Main.CurrentListenersWS & vbCrLf & Main.PeakListenersWS & vbCrLf & Main.MetaDataWebPageWS.Replace(vbCrLf, " ").Replace(",", "Chr(44)") & vbCrLf & "ST=" & Main._RadioType.ToString
                sScanTable = String.Empty
                sPanel = String.Empty
                sDisplay = String.Empty
                sFrequencies = String.Empty

                ' GUI request codes 35, 36, 38 and 40 return the panel, display, frequency text
                ' and scan-table rows used below.
                sPanel = Main.fMain.UpdateGUI(35, Nothing)
                sDisplay = Main.fMain.UpdateGUI(36, Nothing)
                sFrequencies = Main.fMain.UpdateGUI(38, Nothing)

                Dim dgvRows As List(Of DataGridViewRow) = DirectCast(Main.fMain.UpdateGUI(40, Nothing), List(Of DataGridViewRow)) 'FYI .. GUI Thread Collision

                'Format is Scanner, Description, Name, Alpha Tag
                If dgvRows IsNot Nothing Then
                    For Each Row In dgvRows
                        ' One line per row, with cells 4, 0, 1 and 3 joined by commas. A cell with
                        ' no value is written as an empty field.
                        sScanTable += Convert.ToString(Row.Cells(4).Value) & "," & Convert.ToString(Row.Cells(0).Value) & "," & Convert.ToString(Row.Cells(1).Value) & "," & Convert.ToString(Row.Cells(3).Value) & vbCrLf
                    Next
                End If

                ' Trim drops the CRLF after the last row. An empty or missing row list leaves the
                ' table empty.
                sScanTable = sScanTable.Trim


                Dim sMute As String = String.Empty
                ' Produces "true" or "false" in lower case.
                sMute = Main.VirtualScanner1.Mute_CheckBox.Checked.ToString.ToLower

                ' Any section that differs from the last pass triggers a send. Option Compare Text
                ' makes these <> comparisons case-insensitive, so a change only in letter case is
                ' not treated as a change. The checksums are computed once and reused for every
                ' client.
                If sSentPanel <> sPanel OrElse sSentDisplay <> sDisplay OrElse sSentFrequency <> sFrequencies OrElse sSentSatellite <> sSatellite OrElse sSentScanTable <> sScanTable OrElse sSentMute <> sMute Then

                    Dim iPanel As Integer = Calc_checksum(sPanel)
                    Dim iDisplay As Integer = Calc_checksum(sDisplay)
                    Dim iFrequency As Integer = Calc_checksum(sFrequencies)

                    For Each cUserConnection In _ClientConnections

                        Dim Value As WebServer_UserConnection = cUserConnection.Value

                        If Value IsNot Nothing Then

                            If Value.WebSocket = True AndAlso Value.MediaPlayer = False Then

                                ' String.Contains is an ordinal, case-sensitive substring test
                                ' that Option Compare Text does not affect. Any mode string
                                ' containing "panel" enables the P/D/F messages.
                                If Value.WebPageDisplayModes.Contains("panel") = True Then

                                    If sSentPanel <> sPanel Then

                                        Try
                                            ' Each client keeps a history of checksums it has
                                            ' already received. Trimming happens before the add,
                                            ' so a list at 21 drops to 20 and grows back to 21,
                                            ' never exceeding 21.
                                            If Value.LastPanels.Count > 20 Then
                                                Value.LastPanels.RemoveAt(0)
                                            End If
                                        Catch ex As Exception
                                        End Try

                                        ' A panel the client has already seen is sent as
                                        ' "A,<checksum>" instead of the full text. A checksum of 0
                                        ' always forces the full "P," message.
                                        If Value.LastPanels.Contains(iPanel) = False OrElse iPanel = 0 Then
                                            Value.SendData("P," & sPanel)
                                            Value.LastPanels.Add(iPanel)
                                        Else
                                            Value.SendData("A," & iPanel)
                                        End If

                                    End If

                                    If sSentDisplay <> sDisplay Then

                                        Try
                                            If Value.LastDisplays.Count > 20 Then
                                                Value.LastDisplays.RemoveAt(0)
                                            End If
                                        Catch ex As Exception
                                        End Try

                                        ' Same scheme as the panel, using the D prefix for full
                                        ' text and B for a checksum reference.
                                        If Value.LastDisplays.Contains(iDisplay) = False OrElse iDisplay = 0 Then
                                            Value.SendData("D," & sDisplay)
                                            Value.LastDisplays.Add(iDisplay)
                                        Else
                                            Value.SendData("B," & iDisplay)
                                        End If

                                    End If

                                    If sSentFrequency <> sFrequencies Then

                                        Try
                                            If Value.LastFrequencies.Count > 20 Then
                                                Value.LastFrequencies.RemoveAt(0)
                                            End If
                                        Catch ex As Exception
                                        End Try

                                        ' Same scheme with F for full text and C for a checksum
                                        ' reference. Here a zero checksum is not singled out.
                                        If Value.LastFrequencies.Contains(iFrequency) = False Then
                                            Value.SendData("F," & sFrequencies)
                                            Value.LastFrequencies.Add(iFrequency)
                                        Else
                                            Value.SendData("C," & iFrequency)
                                        End If

                                    End If

                                End If

                                ' The satellite block (table2) and the scan table (table1) are
                                ' always sent in full, with no checksum history.
                                If Value.WebPageDisplayModes.Contains("table2") = True Then
                                    If sSentSatellite <> sSatellite Then
                                        Value.SendData("S," & sSatellite)
                                    End If
                                End If

                                If Value.WebPageDisplayModes.Contains("table1") Then
                                    If sSentScanTable <> sScanTable Then
                                        Value.SendData("N," & sScanTable)
                                    End If
                                End If

                                ' Mute state goes to every WebSocket page client whatever its
                                ' display modes.
                                If sSentMute <> sMute Then
                                    Value.SendData("U," & sMute)
                                End If

                            End If

                        End If

                    Next

                End If

                ' Stays False until the first pass that finds connections. On that pass every
                ' WebSocket page client receives "R,Server Restarted" after any change messages
                ' sent above.
                Static sFirstTime As Boolean

                If sFirstTime = False Then
                    For Each cUserConnection In _ClientConnections
                        Dim Value As WebServer_UserConnection = cUserConnection.Value
                        If Value IsNot Nothing Then
                            If Value.WebSocket = True AndAlso Value.MediaPlayer = False Then
                                Value.SendData("R,Server Restarted")
                            End If
                        End If
                    Next
                End If
                sFirstTime = True


                ' Snapshots are updated only inside the block that requires connections. Changes
                ' made while no client is connected are still detected and sent once a client
                ' appears.
                sSentPanel = sPanel
                sSentDisplay = sDisplay
                sSentFrequency = sFrequencies
                sSentSatellite = sSatellite
                sSentScanTable = sScanTable
                sSentMute = sMute


                ' Starts False. If VerticalMode is already True on the first pass, clients receive
                ' a second "R,Server Restarted" on that same pass. Any later toggle sends it
                ' again.
                Static sOldVerticalMode As Boolean

                If sOldVerticalMode <> Main.VerticalMode Then

                    For Each cUserConnection In _ClientConnections
                        Dim Value As WebServer_UserConnection = cUserConnection.Value
                        If Value IsNot Nothing Then
                            If Value.WebSocket = True AndAlso Value.MediaPlayer = False Then
                                Value.SendData("R,Server Restarted")
                            End If
                        End If
                    Next

                End If

                sOldVerticalMode = Main.VerticalMode


            End If

        Catch ex As Exception
            ' Errors are reported to the GUI log with the full exception text. The guard below is
            ' still released afterwards.
            RaiseEvent UpdateGUI(51, New String() {"WS", "Error Code 7 - " & ex.ToString})
        End Try

        ' Releases the reentrancy guard so the next tick can run a pass.
        Interlocked.Exchange(Running, 0)
    End Sub

    ''' <summary>
    ''' Sends "K,&lt;time&gt;,&lt;instance&gt;,&lt;page instance&gt;,&lt;modes&gt;" to each
    ''' WebSocket page client. The time uses the current culture's long time format, and failures
    ''' are ignored.
    ''' </summary>
    Private Sub ServerTimerEvent2()
        '
        '   Send Time to clients
        '
        Try
            If _ClientConnections IsNot Nothing AndAlso _ClientConnections.Count > 0 Then

                For Each cUserConnection In _ClientConnections
                    Dim Value As WebServer_UserConnection = cUserConnection.Value
                    If Value IsNot Nothing Then
                        If Value.WebSocket = True AndAlso Value.MediaPlayer = False Then
                            Value.SendData("K," & Now.ToLongTimeString & "," & Value.Instance & "," & Value.WebPageInstance & "," & Value.WebPageDisplayModes)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
