Option Compare Text

Imports System.Threading
Imports System.Net.Sockets
Imports System.Net

''' <summary>
''' Runs a TCP server that admits clients through a PS17 handshake as monitor or control clients. It
''' dispatches their four-character commands to GUI events and broadcasts framed text and MP3 audio
''' to every admitted client.
''' </summary>
Public Class SOIP_Server

    Implements IDisposable

    ''' <summary>
    ''' Shared across all instances and read from pool threads. The accept loop, the dispatcher and
    ''' every send check it, so clearing it silences the server even before the listener is stopped.
    ''' </summary>
    Public Shared _ServerRunning As Boolean
    Private _ServerPort As Integer
    Private _Password As String
    Private _MaxConn As Integer
    ''' <summary>
    ''' Running audio packet counter. It wraps so the value always fits the five-digit field in the
    ''' audio header.
    ''' </summary>
    Private _AudioSeqNum As Int16
    ''' <summary>
    ''' Sent raw, not through BuildDataString, as the first reply to both PS06 and PS17.
    ''' </summary>
    Private _HTTP_RESPONSE As String = "HTTP/1.0 200 OK" & vbCrLf & vbCrLf & "User-Agent: ProScan " & Main.VersionNumber.PadRight(11) & vbCrLf & vbCrLf
    ''' <summary>
    ''' Keyed by each connection's Instance. It holds only clients that passed the handshake, and
    ''' every add, copy and remove goes through _ClientLock.
    ''' </summary>
    Public _ClientConnections As Hashtable
    Private _ServerListener As TcpListener
    ''' <summary>
    ''' Remembers the last connection logged as an abnormal close, so a repeated close of the same
    ''' instance is logged only once.
    ''' </summary>
    Private _LastAbnormalInstance As Integer
    Public Shared _RandomNumber As New Random
    Private ReadOnly _ClientLock As New Object
    ''' <summary>
    ''' Specifies What Control Has Changed
    ''' </summary>
    ''' <param name="Code">1 = Seek Freq Fwd, 2 - Seek Freq Rev, 3 = Seek Memo Fwd, 4 = Seek Memo Rev, 5 = List Item, 6 = Remove Disconnected Client,
    '''                    7 - Tone A On, 8 = Tone A Off, 9 = Tone B On, 10 = Tone B Off, 11 = Start Button Enable, 12 = Server Stop Changes, 13 = Send Configure Command
    '''                    14 = Delay Monitor, 15 = Delay Monitor Squelch, 16 = Start FM Monitor On, 17 = Start FM Monitor Off, 18 = Seek Bank Fwd, 19 = Seek Bank Rev,
    '''                    20 = Manual DLUL, 21 = Set Control Screen Focus</param>
    Public Event UpdateGUI(ByVal Code As Integer, ByVal Data As Object)
    ''' <summary>
    ''' Carries the text after the fifth character of a PS31 message from a control client.
    ''' </summary>
    Public Event ConnectionDataReceived(ByVal Data As String)
    ''' <summary>
    ''' Carries the text after the fifth character of a PS40 message from a control client.
    ''' </summary>
    Public Event DataReceivedDLUL(ByVal Data As String)

    ''' <summary>
    ''' The listener starts on a pool thread, so this returns before the port is open. Success is
    ''' reported later as UpdateGUI 11, and failure as UpdateGUI 12.
    ''' </summary>
    Public Sub New(ByVal ServerPort As Integer, ByVal Password As String, ByVal MaxConn As Integer)
        Main.SOIPServerRunning = True
        _ServerPort = ServerPort
        _Password = Password
        _MaxConn = MaxConn
        _ClientConnections = New Hashtable
        'create the listener thread
        Call ThreadPool.QueueUserWorkItem(AddressOf ListenForConnections)
    End Sub

    ''' <summary>
    ''' Owns the listening socket for its whole life. The local listening flag tells a failed start
    ''' apart from the shutdown exception thrown when Dispose stops the listener.
    ''' </summary>
    Private Sub ListenForConnections(ByVal State As Object)
        Dim listening As Boolean = False
        Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
        Try
            ' The constructor queues this method before it returns, so the pause gives a handler
            ' attached right after construction time to be in place before the first UpdateGUI.
            Thread.Sleep(10)
            RaiseEvent UpdateGUI(51, {"SOIP_S", "Started"})
            _ServerListener = New TcpListener(IPAddress.IPv6Any, _ServerPort)
            _ServerListener.Server.DualMode = True            'accept both ipv4 and ipv6 connections
            _ServerListener.Start()
            ' Both flags are set only after Start succeeds. The catch blocks rely on this to tell
            ' a port that could not open apart from a normal stop.
            _ServerRunning = True
            listening = True

            RaiseEvent UpdateGUI(11, String.Empty)

            ' AcceptTcpClient blocks, so the running flag is only re-checked after the next
            ' connection arrives. Stopping the listener in Dispose makes the call throw, which
            ' ends the loop through the catch.
            Do
                If (_ServerRunning = False) Then Exit Sub
                ' Each accepted socket gets its own pool thread, which wraps it and starts
                ' receiving. It is not counted against _MaxConn until its handshake adds it.
                ThreadPool.QueueUserWorkItem(AddressOf HandleClientConnections, _ServerListener.AcceptTcpClient())

            Loop

        Catch socketException As SocketException
            ' The listener was stopped after a successful start, which is a normal shutdown, so
            ' nothing is reported.
            If listening AndAlso _ServerRunning = False Then Exit Sub
            If _ServerRunning = False Then
                ' 10048 is the Windows Sockets error for an address already in use.
                If socketException.ErrorCode = 10048 Then
                    RaiseEvent UpdateGUI(12, "Port " & _ServerPort & " In Use")
                Else
                    RaiseEvent UpdateGUI(12, "Port " & _ServerPort & " Unable To Open")
                End If
            Else
                RaiseEvent UpdateGUI(12, "Error Code 1 - " & socketException.ToString)
            End If
        Catch ex As Exception
            If listening AndAlso _ServerRunning = False Then Exit Sub
            If _ServerRunning = False Then RaiseEvent UpdateGUI(12, "Error Code 2 - " & ex.ToString)
        End Try
        ' Reached whenever a catch did not exit early. A startup failure therefore raises code 12
        ' twice: first with the specific text, then with this one.
        RaiseEvent UpdateGUI(12, "Error Code 3")
    End Sub

    ''' <summary>
    ''' Both handlers are attached before StartReceive, so the first message from the client already
    ''' reaches the dispatcher.
    ''' </summary>
    Private Sub HandleClientConnections(ByVal [State] As Object)
        Dim m_clientConnection As New SOIP_Server_UserConnection(CType(State, TcpClient))
        AddHandler m_clientConnection.ConnectionDataReceived, AddressOf OnConnectionDataReceived
        AddHandler m_clientConnection.ConnectionClose, AddressOf OnConnectionClose
        m_clientConnection.StartReceive(Nothing)
    End Sub

    ''' <summary>
    ''' The first four characters select the command, and the payload starts at character 6, after a
    ''' separating comma. Under Option Compare Text the Select Case match ignores case, so "ps17"
    ''' matches "PS17".
    ''' </summary>
    Private Sub OnConnectionDataReceived(ByVal cUserConnection As SOIP_Server_UserConnection, ByVal data As String)
        If _ServerRunning = False Then Exit Sub
        If data.Length < 1 Then Exit Sub
        Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
        ' A failing statement, such as a send to a dropped socket, is skipped and the rest of the
        ' case still runs.
        On Error Resume Next
        Select Case Mid(data, 1, 4)
            Case "PS05"
                RaiseEvent UpdateGUI(51, {"SOIP_S", "Client Off-Line - IP: " & cUserConnection.RemoteEndPointIP & " Duration: " & Common_PS_RF.FormatDuration(cUserConnection.StartTime)})
                OnConnectionClose(cUserConnection)  'I am disconnecting from the server
            Case "PS06"
                Test.d("Server received:" & data)
                ReplyToSender(_HTTP_RESPONSE, cUserConnection)
                ' PS06 is a one-shot probe: it is answered with the HTTP reply and closed without
                ' joining the client table.
                OnConnectionClose(cUserConnection)
                Exit Sub
            Case "PS17"     'A client is attempting to connect - do we let him?
                RaiseEvent UpdateGUI(51, {"SOIP_S", "Client Requesting Connection: " & cUserConnection.RemoteEndPointIP})
                ReplyToSender(_HTTP_RESPONSE, cUserConnection)
                ' Expected form is "PS17,VERSION=x,PASSWORD=y". For example,
                ' "PS17,VERSION=3.1,PASSWORD=abc" stores client version "3.1" and password "abc",
                ' and either field may be absent.
                Dim d() As String = data.Split(",")

                If d.Length > 1 Then
                    If d(1).StartsWith("VERSION=") = True Then
                        d(1) = d(1).Replace("VERSION=", String.Empty)
                        cUserConnection.ClientVersion = d(1)
                    End If
                End If

                ' A value of 0 or less means no limit. With _MaxConn = 3 and three admitted
                ' clients, a fourth gets PS07 and is closed.
                If _MaxConn > 0 Then
                    If _ClientConnections.Count >= _MaxConn Then
                        RaiseEvent UpdateGUI(51, {"SOIP_S", "Rejected Connection - Server At Maximum Connections"})
                        ReplyToSender(General.BuildDataString("PS07"), cUserConnection)
                        OnConnectionClose(cUserConnection)  'Disconnect the user - close the connection to this client
                        Exit Sub
                    End If
                End If

                Dim cPassword As String = String.Empty
                'check if password is valid
                If d.Length > 2 Then
                    If d(2).StartsWith("PASSWORD=") = True Then
                        cPassword = d(2).Replace("PASSWORD=", "").Trim
                    End If
                End If

                ' A client that sends no password is admitted as a monitor client, shown as "M" in
                ' the list item, and receives PS01.
                If cPassword = String.Empty Then                                                    ' user no password
                    AddClient(cUserConnection)
                    RaiseEvent UpdateGUI(51, {"SOIP_S", "Client On-Line - IP: " & cUserConnection.RemoteEndPointIP})
                    RaiseEvent UpdateGUI(5, Common_PS_RF.GetCurrentDateTime(CommonDTFormat.DateAndTime) & "," &
                                cUserConnection.RemoteEndPointIP & ",    M," & cUserConnection.Instance)

                    'work out what DLUL is being displayed - don't want to change settings while this screen is showing
                    Dim d1 As String = Main.DisplayData
                    ' Codes the screen shown in the display text as 1 to 6. Each later match
                    ' overwrites an earlier one, and the code stays "0" when none match. It is
                    ' sent as DLUL= in the welcome string, and AUDIO is always 2.
                    Dim dp_s As String = "0"
                    If InStr(d1, "D/L DATABASE", CompareMethod.Text) > 0 Then dp_s = "1"
                    If InStr(d1, "U/L DATABASE", CompareMethod.Text) > 0 Then dp_s = "2"
                    If InStr(d1, "D/L RW SETTINGS", CompareMethod.Text) > 0 Then dp_s = "3"
                    If InStr(d1, "U/L RW SETTINGS", CompareMethod.Text) > 0 Then dp_s = "4"
                    If InStr(d1, "D/L TB SETTINGS", CompareMethod.Text) > 0 Then dp_s = "5"
                    If InStr(d1, "U/L TB SETTINGS", CompareMethod.Text) > 0 Then dp_s = "6"
                    ReplyToSender(General.BuildDataString("PS01," & Main._RadioType.ToString & ",VERSION=" & Main.VersionNumber & ",DLUL=" & dp_s & ",AUDIO=" & 2), cUserConnection)

                Else
                    'user give password - control client
                    If String.Compare(_Password, PSS.a9(cPassword, PSS.a17("32WG26421R451WPc68632Mq9"), PSS.a17("37G26D45")), False) = 0 Then
                        ' The supplied password is transformed with PSS.a9 and compared
                        ' case-sensitively to the stored one. A match marks the connection as a
                        ' control client, shown as "C", and the reply is PS02; a mismatch gets
                        ' PS20 and is closed.
                        cUserConnection.ControlClient = True
                        AddClient(cUserConnection)
                        RaiseEvent UpdateGUI(51, {"SOIP_S", "Client On-Line - IP: " & cUserConnection.RemoteEndPointIP})
                        RaiseEvent UpdateGUI(5, Common_PS_RF.GetCurrentDateTime(CommonDTFormat.DateAndTime) & "," &
                                     cUserConnection.RemoteEndPointIP & ",    C," & cUserConnection.Instance)

                        'work out what DLUL is being displayed - don't want to change settings while this screen is showing
                        Dim d1 As String = Main.DisplayData
                        Dim dp_s As String = "0"
                        If InStr(d1, "D/L DATABASE", CompareMethod.Text) > 0 Then dp_s = "1"
                        If InStr(d1, "U/L DATABASE", CompareMethod.Text) > 0 Then dp_s = "2"
                        If InStr(d1, "D/L RW SETTINGS", CompareMethod.Text) > 0 Then dp_s = "3"
                        If InStr(d1, "U/L RW SETTINGS", CompareMethod.Text) > 0 Then dp_s = "4"
                        If InStr(d1, "D/L TB SETTINGS", CompareMethod.Text) > 0 Then dp_s = "5"
                        If InStr(d1, "U/L TB SETTINGS", CompareMethod.Text) > 0 Then dp_s = "6"
                        ReplyToSender(General.BuildDataString("PS02," & Main._RadioType.ToString & ",VERSION=" & Main.VersionNumber & ",DLUL=" & dp_s & ",AUDIO=" & 2), cUserConnection)
                    Else
                        RaiseEvent UpdateGUI(51, {"SOIP_S", "Rejected Connection - Password Incorrect"})
                        ReplyToSender(General.BuildDataString("PS20"), cUserConnection)
                        OnConnectionClose(cUserConnection)  'Disconnect the user - close the connection to this client
                        Exit Sub
                    End If
                End If
            Case "PS08"         'tone on
                ' Every command below, except PS14 and the fallback, is ignored unless the sender
                ' passed the password check.
                If cUserConnection.ControlClient = True Then Main.CaptureTestToneOn = True
            Case "PS09"         'tone off
                If cUserConnection.ControlClient = True Then Main.CaptureTestToneOn = False
            Case "PS14"
                ' Any admitted or pending client may add a line to the server log.
                RaiseEvent UpdateGUI(51, {"SOIP_S", Mid(data, 6)})
            Case "PS18"
                If cUserConnection.ControlClient = True Then RaiseEvent UpdateGUI(21, Mid(data, 6))
            Case "PS19"
                If cUserConnection.ControlClient = True Then RaiseEvent UpdateGUI(22, String.Empty)
            Case "PS21"
                If cUserConnection.ControlClient = True Then RaiseEvent UpdateGUI(23, String.Empty)
            Case "PS22"
                If cUserConnection.ControlClient = True Then RaiseEvent UpdateGUI(24, String.Empty)
            Case "PS31"
                If cUserConnection.ControlClient = True Then RaiseEvent ConnectionDataReceived(Mid(data, 6))
            Case "PS40"
                If cUserConnection.ControlClient = True Then RaiseEvent DataReceivedDLUL(Mid(data, 6))
            Case "PS50"
                If cUserConnection.ControlClient = False Then Exit Sub
                ' Generic GUI command in the form "PS50,code,data". For example, "PS50,14,1"
                ' raises UpdateGUI(14, "1"). Text after a third comma is dropped, and a
                ' non-numeric code is ignored.
                Dim dataParts As String() = data.Split(",")
                If dataParts.Length > 2 Then
                    If Common_PS_RF.IsNumericStr(dataParts(1)) Then
                        RaiseEvent UpdateGUI(CInt(dataParts(1)), dataParts(2))
                    End If
                End If
            Case Else
                ' Any other prefix is logged with its full text.
                RaiseEvent UpdateGUI(51, {"SOIP_S", "Unknown Message:" & data})
        End Select
    End Sub

    ''' <summary>
    ''' Frames the message with BuildDataString and encodes it as ISO-8859-1, one byte per
    ''' character. An empty ClientAddress broadcasts; otherwise only clients whose RemoteEndPointIP
    ''' equals it receive the message.
    ''' </summary>
    Public Sub SendDataClients(ByVal strMessage As String, Optional ByVal ClientAddress As String = "")
        If _ServerRunning = False Then Exit Sub
        If strMessage Is Nothing Then Exit Sub
        SendToClients(System.Text.Encoding.GetEncoding(28591).GetBytes(General.BuildDataString(strMessage)), ClientAddress)
    End Sub

    ''' <summary>
    ''' Wraps an MP3 buffer as "STARTAUD lllll sssss " + data + " ENDAUD", where the fixed parts
    ''' take 21 + 7 = 28 bytes. A 1000-byte buffer gives length "01028" and a 1028-byte packet.
    ''' </summary>
    Public Sub AudioMP3(ByVal Buffer() As Byte)
        If _ServerRunning = False Then Exit Sub
        ' The sequence counter therefore runs from 1 to 32767 and then restarts at 1.
        If _AudioSeqNum = Int16.MaxValue Then _AudioSeqNum = 0
        _AudioSeqNum += 1
        Dim seqnum As String = _AudioSeqNum.ToString.PadLeft(5, "0")
        Dim l As String = (Buffer.Length + 28).ToString.PadLeft(5, "0")
        Dim Header() As Byte = System.Text.Encoding.GetEncoding(28591).GetBytes("STARTAUD " & l & " " & seqnum & " ")
        Dim ende() As Byte = System.Text.Encoding.GetEncoding(28591).GetBytes(" ENDAUD")
        Dim Combined(0 To CInt(l) - 1) As Byte
        Array.Copy(Header, Combined, Header.Length)
        Array.Copy(Buffer, 0, Combined, Header.Length, Buffer.Length)
        Array.Copy(ende, 0, Combined, Header.Length + Buffer.Length, ende.Length)
        SendToClients(Combined)
    End Sub

    Private Sub AddClient(ByVal cUserConnection As SOIP_Server_UserConnection)
        SyncLock _ClientLock
            ' Hashtable.Add throws if a connection with the same Instance is already present.
            _ClientConnections.Add(cUserConnection.Instance, cUserConnection)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Returns a copy, so senders iterate without holding the lock while other threads add or
    ''' remove clients. After Dispose clears the table, it returns an empty list.
    ''' </summary>
    Private Function ClientSnapshot() As ArrayList
        SyncLock _ClientLock
            If _ClientConnections Is Nothing Then Return New ArrayList
            Return New ArrayList(_ClientConnections.Values)
        End SyncLock
    End Function

    ''' <summary>
    ''' Sends the string exactly as given. PS replies are framed by the caller, while the HTTP reply
    ''' goes out unframed.
    ''' </summary>
    Private Sub ReplyToSender(ByVal strMessage As String, ByVal cUserConnection As SOIP_Server_UserConnection)
        cUserConnection.SendData(System.Text.Encoding.GetEncoding(28591).GetBytes(strMessage))
    End Sub

    Private Sub SendToClients(ByVal Data() As Byte, Optional ByVal ClientAddress As String = "")
        On Error Resume Next
        For Each m_clientObject As Object In ClientSnapshot()
            ' Checked per client, so StopServer halts a broadcast that is already in progress.
            If _ServerRunning = False Then Exit Sub
            Dim m_clientConnection As SOIP_Server_UserConnection = CType(m_clientObject, SOIP_Server_UserConnection)
            If m_clientConnection IsNot Nothing Then
                If ClientAddress = m_clientConnection.RemoteEndPointIP OrElse ClientAddress = String.Empty Then
                    m_clientConnection.SendData(Data)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handles both closes raised by a connection, with a Message marking an abnormal end, and
    ''' closes made by the dispatcher, with no message. It first tells the GUI to drop the list item
    ''' for this Instance.
    ''' </summary>
    Private Sub OnConnectionClose(ByVal cUserConnection As SOIP_Server_UserConnection, Optional ByVal Message As String = "")
        RaiseEvent UpdateGUI(6, cUserConnection.Instance)
        If Message <> String.Empty Then
            If _LastAbnormalInstance <> cUserConnection.Instance Then RaiseEvent UpdateGUI(51, {"SOIP_S", "Client Off-Line Abnormal - IP: " & cUserConnection.RemoteEndPointIP & " Duration: " & Common_PS_RF.FormatDuration(cUserConnection.StartTime) & " (" & Message & ")"})
            _LastAbnormalInstance = cUserConnection.Instance
        End If
        SyncLock _ClientLock
            ' Closing a connection that never finished the handshake finds no entry, so removal is
            ' skipped.
            If _ClientConnections IsNot Nothing AndAlso _ClientConnections.Contains(cUserConnection.Instance) = True Then
                _ClientConnections.Remove(cUserConnection.Instance)
            End If
        End SyncLock
        ' Detaching before Dispose stops the disposed connection from calling back into this
        ' server.
        RemoveHandler cUserConnection.ConnectionDataReceived, AddressOf OnConnectionDataReceived
        RemoveHandler cUserConnection.ConnectionClose, AddressOf OnConnectionClose
        cUserConnection.Dispose()
        cUserConnection = Nothing

    End Sub

    ''' <summary>
    ''' PS04 is sent while the flag is still true, because SendDataClients returns early once it is
    ''' false. The 50 ms pause gives the send time to go out, and the listener itself stays open
    ''' until Dispose.
    ''' </summary>
    Public Sub StopServer(ByVal msg As String)
        'send all clients a server stop
        SendDataClients("PS04", String.Empty)
        Thread.Sleep(50)
        _ServerRunning = False
        If msg = String.Empty Then
            RaiseEvent UpdateGUI(51, {"SOIP_S", "Stopped"})
        Else
            RaiseEvent UpdateGUI(51, {"SOIP_S", "Stopped (" & msg & ")"})
        End If
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean = False
    ''' <summary>
    ''' Copies the client list before clearing the table, then stops the listener. Stopping the
    ''' listener ends the blocking accept, and the listener thread treats that exception as a normal
    ''' shutdown.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            On Error Resume Next
            Main.SOIPServerRunning = False
            Dim cUserConnection As SOIP_Server_UserConnection
            For Each m_clientObject As Object In ClientSnapshot()
                cUserConnection = CType(m_clientObject, SOIP_Server_UserConnection)
                If cUserConnection IsNot Nothing Then
                    cUserConnection.Dispose()
                    cUserConnection = Nothing
                End If
            Next
            _ClientConnections = Nothing
            If _ServerListener IsNot Nothing Then
                _ServerListener.Stop()
                _ServerListener = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
