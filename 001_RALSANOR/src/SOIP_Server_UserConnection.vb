''' <summary>
''' Wraps one accepted TCP client for the server. It reads the socket asynchronously, decodes bytes
''' as Latin-1 text into the shared field vt, and raises ConnectionDataReceived once for each
''' complete STARTDAT…ENDDAT frame. StartReceive must be called once to begin the read chain, and
''' each ReadCallback queues the next read. Any read, send or socket failure raises ConnectionClose
''' with a numbered code. The two test flags let a caller stall or fake-close sends.
''' </summary>
Public Class SOIP_Server_UserConnection
    Implements IDisposable

    Private Const READ_BUFFER_SIZE As Integer = 255

    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds exactly READ_BUFFER_SIZE (255) bytes, which
    ''' matches the count passed to BeginRead.
    ''' </summary>
    Private _ReadBuffer(READ_BUFFER_SIZE - 1) As Byte

    Private _TcpClient As Net.Sockets.TcpClient
    Private _StartTime As Date
    Private _RemoteEndPointIP As String
    Private _ClientVersion As String
    Private _ControlClient As Boolean
    Private _UserConnectionDisconnected As Boolean
    Private _Instance As Integer
    Private _TestUserConnectionBlock As Boolean
    Private _TestUserConnectionDisconnect As Boolean

    Public Event ConnectionDataReceived(ByVal cUserConnection As SOIP_Server_UserConnection, ByVal Data As String)
    Public Event ConnectionClose(ByVal cUserConnection As SOIP_Server_UserConnection, ByVal Message As String)

    Public Sub New(ByVal TcpClient As Net.Sockets.TcpClient)
        _TcpClient = TcpClient
        ' With NoDelay set, small frames go out without Nagle batching. With the one-second
        ' SendTimeout, a stalled Write throws and ends up in SendData's "Error Code 9" branch.
        _TcpClient.NoDelay = True
        _TcpClient.SendTimeout = 1000
        _StartTime = Now
        ' Next excludes its upper bound, so values fall in 1..99999998. Nothing here checks that
        ' they are unique across connections.
        _Instance = SOIP_Server._RandomNumber.Next(1, 99999999)
    End Sub

    ' Starts the asynchronous read for incoming data
    Public Sub StartReceive(ByVal State As Object)
        Try

            _TcpClient.GetStream.BeginRead(_ReadBuffer, 0, _ReadBuffer.Length, New AsyncCallback(AddressOf ReadCallback), Nothing)

        Catch ex As Exception
            RaiseEvent ConnectionClose(Me, "Error Code 6")
        End Try
    End Sub

    'Called when data is received, processes it and buffers until full message
    Private vt As String

    ''' <summary>
    ''' Runs on the socket's callback thread. It appends what was read to vt, hands off every
    ''' complete frame found, then re-arms the read. Under On Error Resume Next, failures show up
    ''' only through Err.Number checks.
    ''' </summary>
    Private Sub ReadCallback(ByVal ar As IAsyncResult)
        On Error Resume Next
        Dim sw As New Stopwatch
        Dim Pos1 As Integer
        Dim Pos2 As Integer
        Dim S As String = String.Empty

        Dim NumberOfByteRead As Integer = _TcpClient.GetStream.EndRead(ar)
        ' A zero-byte read means the peer closed the connection. After TestDisconnect, _TcpClient
        ' is Nothing, so the call errors and also lands here.
        If Err.Number <> 0 OrElse NumberOfByteRead = 0 Then
            RaiseEvent ConnectionClose(Me, "Error Code 6")
            Exit Sub
        End If

        If NumberOfByteRead > 0 AndAlso _TcpClient.Connected Then
            ' Code page 28591 maps each byte 0–255 to one char. Arbitrary bytes therefore survive,
            ' and character positions equal byte offsets.
            vt = vt & System.Text.Encoding.GetEncoding(28591).GetString(_ReadBuffer, 0, NumberOfByteRead)

            sw.Reset()
            sw.Start()

            Do
                If SOIP_Server._ServerRunning = False Then
                    Exit Sub
                End If
                If _TcpClient Is Nothing Then
                    Exit Sub
                End If

                If _TcpClient.Connected = False Then
                    RaiseEvent ConnectionClose(Me, "Error Code 7")
                    Exit Sub
                End If

                'If we've found the end of the message, let's process it
                Pos1 = InStr(vt, "STARTDAT", CompareMethod.Text)
                Pos2 = InStr(vt, "ENDDAT", CompareMethod.Text)

                If Pos1 < 1 OrElse Pos2 < 1 Then
                    Exit Do
                End If

                ' An ENDDAT before the first STARTDAT belongs to no frame. Cutting vt back to
                ' STARTDAT drops it so the search can pair the markers again.
                If Pos1 > Pos2 Then
                    vt = Mid(vt, Pos1)
                    Continue Do
                End If

                ' After five seconds of looping, any remaining frames stay in vt and wait for the
                ' next read's callback.
                If sw.ElapsedMilliseconds > 5000 Then
                    Exit Do
                End If

                'copy what we have_up to the end of the first complete message we find
                S = Mid(vt, Pos1, Pos2 - Pos1 + 6)

                ''Process data
                RaiseEvent ConnectionDataReceived(Me, Mid(S, 16, S.Length - 22))

                ' Pos1 is 1-based and Remove is 0-based, so only the frame itself is removed. Any
                ' text before Pos1 stays in vt.
                vt = vt.Remove(Pos1 - 1, S.Length)

            Loop

            'Queue the next read
            Err.Clear()
            ' This chains the next read. Without it, no further data would ever be received.
            _TcpClient.GetStream.BeginRead(_ReadBuffer, 0, READ_BUFFER_SIZE, New AsyncCallback(AddressOf ReadCallback), Nothing)
            If Err.Number <> 0 Then
                RaiseEvent ConnectionClose(Me, "Error Code 6")
            End If
        End If
    End Sub

    Public Sub SendData(ByVal Data() As Byte)

        ' After a failed or faked disconnect, later sends are silently dropped.
        If _UserConnectionDisconnected = True Then
            Exit Sub
        End If

        ' Pumps the UI message loop and spins until the test flag is cleared or the socket drops.
        While _TestUserConnectionBlock = True
            Application.DoEvents()
            If _TcpClient.Connected = False Then
                Exit While
            End If
        End While

        ' Simulates a broken client without touching the socket.
        If _TestUserConnectionDisconnect = True Then
            _UserConnectionDisconnected = True
            RaiseEvent ConnectionClose(Me, "Error Code 8")
            Exit Sub
        End If

        Try
            _TcpClient.GetStream.Write(Data, 0, Data.Length)
        Catch ex As Exception
            _UserConnectionDisconnected = True
            RaiseEvent ConnectionClose(Me, "Error Code 9")
        End Try

    End Sub

    Public ReadOnly Property StartTime() As Date
        Get
            Return _StartTime
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string whenever the endpoint can't be read, for example after
    ''' TestDisconnect.
    ''' </summary>
    Public ReadOnly Property RemoteEndPointIP() As String

        Get
            Dim S As String = String.Empty

            Try
                S = Common_PS_RF.FormatIPAddress(_TcpClient.Client.RemoteEndPoint.ToString)
            Catch ex As Exception

            End Try

            Return S
        End Get

    End Property

    Public Property ClientVersion As String
        Get
            Return _ClientVersion
        End Get
        Set(value As String)
            _ClientVersion = value
        End Set
    End Property

    Public Property ControlClient As Boolean
        Get
            Return _ControlClient
        End Get
        Set(ByVal Value As Boolean)
            _ControlClient = Value
        End Set
    End Property

    Public ReadOnly Property Instance As Integer
        Get
            Return _Instance
        End Get
    End Property

    ''' <summary>
    ''' Closes the socket abruptly. The pending read callback then fails and raises "Error Code 6".
    ''' </summary>
    Public Sub TestDisconnect()
        If _TcpClient IsNot Nothing Then
            _TcpClient.Close()
            _TcpClient = Nothing
        End If
    End Sub

    Public WriteOnly Property TestUserConnectionBlock As Boolean
        Set(ByVal value As Boolean)
            _TestUserConnectionBlock = value
        End Set
    End Property

    Public WriteOnly Property TestUserConnectionDisconnect As Boolean
        Set(ByVal value As Boolean)
            _TestUserConnectionDisconnect = value
        End Set
    End Property

#Region "IDisposable Support"
    ' To detect redundant calls
    Private disposedValue As Boolean = False

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If

            ' Errors such as _TcpClient already being Nothing are ignored, so Dispose still
            ' finishes.
            On Error Resume Next

            If _TcpClient.Connected Then
                _TcpClient.GetStream.Flush()
                _TcpClient.GetStream.Close()
            End If

            _TcpClient.Close()
            _TcpClient = Nothing

        End If
        ' Once this is set, later Dispose calls skip all socket cleanup.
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
