Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Recording to a file and the program's servers on loopback: the web server, scanner over IP
''' and the webhook post.
''' </summary>
<Collection("Main")>
Public Class AudioServerTests

    Private Shared Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder & Path.DirectorySeparatorChar
    End Function

    Private Shared Function FreePort() As Integer
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        Return Port
    End Function

    ''' <summary>Sends Request and reads until the server closes or a second passes without data.</summary>
    Private Shared Function Exchange(Port As Integer, Request As String) As String
        Using Client As New TcpClient
            Client.Connect(IPAddress.Loopback, Port)
            Client.ReceiveTimeout = 1000
            Dim Stream As NetworkStream = Client.GetStream
            Dim Out() As Byte = Encoding.GetEncoding(28591).GetBytes(Request)
            Stream.Write(Out, 0, Out.Length)
            Dim Reply As New StringBuilder
            Dim Buffer(8191) As Byte
            Try
                Do
                    Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                    If Count <= 0 Then Exit Do
                    Reply.Append(Encoding.GetEncoding(28591).GetString(Buffer, 0, Count))
                Loop
            Catch ex As IOException
            End Try
            Return Reply.ToString
        End Using
    End Function

    ''' <summary>Waits up to five seconds for a listener on Port.</summary>
    Private Shared Sub WaitForPort(Port As Integer)
        Dim Waited As Stopwatch = Stopwatch.StartNew
        Do
            Try
                Using Client As New TcpClient
                    Client.Connect(IPAddress.Loopback, Port)
                    Exit Sub
                End Using
            Catch ex As SocketException
                If Waited.ElapsedMilliseconds > 5000 Then Throw
                Threading.Thread.Sleep(50)
            End Try
        Loop
    End Sub

    ''' <summary>Runs Action while each message the program shows is answered OK, as the user does.</summary>
    Friend Shared Sub AnsweringMessages(Action As Action)
        Using Answerer As New Timer With {.Interval = 100}
            AddHandler Answerer.Tick, Sub()
                                          For Each Box As MyMessageBoxForm In Application.OpenForms.OfType(Of MyMessageBoxForm).ToList
                                              Box.DialogResult = DialogResult.OK
                                          Next
                                      End Sub
            Answerer.Start()
            Action()
        End Using
    End Sub

    ''' <summary>Hands Count blocks of 25 ms to the recorder's capture processor at the capture's pace: a tone, or silence.</summary>
    Private Shared Sub Capture(Count As Integer, Tone As Boolean)
        Dim Samples(199) As Short
        For Block As Integer = 1 To Count
            If Tone Then
                For i As Integer = 0 To Samples.Length - 1
                    Samples(i) = CShort(Math.Round(8000 * Math.Sin(2 * Math.PI * 440 * i / 8000)))
                Next
            End If
            Threading.Thread.Sleep(25)
            Main.fMain.WaveInRec.AudioIn(PlaybackRecord.Radio, Samples)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>The BCD536HP main window, recording to WAV files at 8000 Hz in the given recorder mode.</summary>
    Private Shared Function StartRecorder(Mode As Integer) As CheckBox
        Main.RecordingFolder = "AppTests\" & Guid.NewGuid.ToString("N") & "\"
        Directory.CreateDirectory(Path.Combine(Main.RecordingFolder.Replace("\"c, Path.DirectorySeparatorChar), "VOX", Format(Now, "MM-dd-yy")))
        Main.RecordingOrganize = String.Empty
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Main.RadioResponding = True
        Main.RecorderMode = Mode
        Main.PreRecordTime = "Off"
        Main.AudioFormatREC = AudioQuality.WAV
        Main.ChannelsRecord = "Mono"
        Main.SampleRateREC = 8000
        Main.WaveOutID = "None"
        Main.LeftSpeakerOut = 30
        Main.RightSpeakerOut = 30
        General.RecordList.Clear()
        Dim Record As CheckBox = CType(Main.fMain.Controls.Find("RecorderCheckBox101", True)(0), CheckBox)
        AnsweringMessages(Sub() Record.Checked = True)
        Return Record
    End Function

    Private Shared Function RecordedBytes(Row As RecordingData) As Long
        Using Reader As New NAudio.Wave.WaveFileReader((Row.Path & Row.Filename).Replace("\"c, Path.DirectorySeparatorChar))
            Return Reader.Length
        End Using
    End Function

    <Fact>
    Public Sub VoxModeRecordsEachLatchOfTheAudioToAFile()
        Dim Record As CheckBox = StartRecorder(3)
        Try
            Capture(4, False)
            Assert.Empty(General.RecordList)
            Capture(20, True)
            Assert.Equal("Record", General.RecordList.Single.Style)
            ' Two seconds after the audio falls the recording is closed.
            Capture(100, False)
            Dim Row As RecordingData = General.RecordList.Single
            Assert.False(Row.Style.StartsWith("Record"))
            Assert.StartsWith("VOX - ", Row.Filename)
            Assert.InRange(RecordedBytes(Row), 15 * 400, 120 * 400)
        Finally
            Record.Checked = False
            General.RecordList.Clear()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub ScanVoxModeWritesTheChannelsAudioOnlyWhileLatched()
        Dim Record As CheckBox = StartRecorder(2)
        Dim Poll = Function(Sig As Integer) "GSI,<XML>," & vbCr & "<ScannerInfo Mode=""Conventional Scan""><System Name=""County"" /><Department Name=""Fire"" />" &
            "<ConvFrequency Name=""Dispatch"" Freq=""154.4300MHz"" /><Property VOL=""5"" SQL=""2"" Sig=""" & Sig & """ /></ScannerInfo>" & vbCr
        Try
            Main.fMain.rxReturnPoll = Poll(3)
            Main.fMain.ProcessRXData()
            Capture(20, False)
            Capture(20, True)
            Main.fMain.rxReturnPoll = Poll(0)
            Main.fMain.ProcessRXData()
            Dim Row As RecordingData = General.RecordList.Single
            Assert.Equal("County - Dispatch.wav", Row.Filename)
            ' The silence before the latch is left out.
            Assert.InRange(RecordedBytes(Row), 10 * 400, 20 * 400)
        Finally
            Record.Checked = False
            General.RecordList.Clear()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub RadioBlocksRecordedToWavReadBack()
        Main.ProgramDataFilesPath = NewFolder()
        Main.ScannerData1 = New ScannerData With {.ChannelName = "Fire Dispatch"}
        Main.fMain = New FrmMain
        Main.ProgramFinishedLoading = True
        Main.RecorderMode = 1
        Main.PreRecordTime = "Off"
        Main.AudioFormatREC = AudioQuality.WAV
        Main.ChannelsRecord = "Mono"
        Main.WaveOutID = "None"
        Main.LeftSpeakerOut = 30
        Main.RightSpeakerOut = 30
        Dim FileName As String = Main.ProgramDataFilesPath & "test.wav"
        Dim Samples(799) As Short
        For i As Integer = 0 To Samples.Length - 1
            Samples(i) = CShort(Math.Round(8000 * Math.Sin(2 * Math.PI * 440 * i / 8000)))
        Next
        Try
            Main.fMain.WaveInRec = New PlaybackProcesser("Mono", 8000)
            Main.FileRecord1 = New FileRecording("Mono", 8000, AudioQuality.WAV)
            Assert.True(Main.FileRecord1.StartRecord(FileName))
            For Block As Integer = 0 To 9
                ' Blocks come in at the capture's pace; the level meters skip a block that
                ' follows the last within a millisecond.
                Threading.Thread.Sleep(5)
                Main.fMain.WaveInRec.AudioIn(PlaybackRecord.Radio, Samples)
            Next
            Assert.Equal(FileName, Main.FileRecord1.StopRecording("C 100.0", String.Empty, String.Empty))
        Finally
            Main.FileRecord1 = Nothing
            Main.fMain.WaveInRec.Dispose()
            Main.fMain.Dispose()
        End Try

        Using Reader As New NAudio.Wave.WaveFileReader(FileName)
            Assert.Equal(8000, Reader.WaveFormat.SampleRate)
            Assert.Equal(1, Reader.WaveFormat.Channels)
            Assert.Equal(Samples.Length * 10 * 2, CInt(Reader.Length))
            Dim Bytes(CInt(Reader.Length) - 1) As Byte
            Reader.Read(Bytes, 0, Bytes.Length)
            For i As Integer = 0 To Samples.Length - 1
                Assert.Equal(Samples(i), BitConverter.ToInt16(Bytes, (Samples.Length * 9 + i) * 2))
            Next
        End Using
        Dim Tags As String = Encoding.ASCII.GetString(File.ReadAllBytes(FileName))
        Assert.Contains("Tone:CTCSS 100.0Hz", Tags)
    End Sub

    <Fact>
    Public Sub NotchFilterTakesItsToneOutOfTheRecordingAndLeavesAnother()
        Main.ProgramDataFilesPath = NewFolder()
        Main.fMain = New FrmMain
        Main.ProgramFinishedLoading = True
        Main.PreRecordTime = "Off"
        Main.AudioFormatREC = AudioQuality.WAV
        Main.ChannelsRecord = "Mono"
        Main.WaveOutID = "None"
        Main.LeftSpeakerOut = 30
        Main.RightSpeakerOut = 30
        Main.FiltersList = New List(Of String) From {"1000"}
        Dim FileName As String = Main.ProgramDataFilesPath & "notch.wav"
        Dim Samples(799) As Short
        Try
            Main.fMain.WaveInRec = New PlaybackProcesser("Mono", 8000)
            Main.FileRecord1 = New FileRecording("Mono", 8000, AudioQuality.WAV)
            Assert.True(Main.FileRecord1.StartRecord(FileName))
            ' Ten blocks of 1000 Hz, then ten of 1500 Hz, both at the same level.
            For Block As Integer = 0 To 19
                For i As Integer = 0 To Samples.Length - 1
                    Samples(i) = CShort(Math.Round(8000 * Math.Sin(2 * Math.PI * If(Block < 10, 1000, 1500) * (Block * 800 + i) / 8000)))
                Next
                Threading.Thread.Sleep(5)
                Main.fMain.WaveInRec.AudioIn(PlaybackRecord.Radio, Samples)
            Next
            Main.FileRecord1.StopRecording("C 100.0", String.Empty, String.Empty)
        Finally
            Main.FiltersList.Clear()
            Main.FileRecord1 = Nothing
            Main.fMain.WaveInRec.Dispose()
            Main.fMain.Dispose()
        End Try

        Dim Bytes() As Byte
        Using Reader As New NAudio.Wave.WaveFileReader(FileName)
            ReDim Bytes(CInt(Reader.Length) - 1)
            Reader.Read(Bytes, 0, Bytes.Length)
        End Using
        Dim BlockRMS = Function(Block As Integer) Math.Sqrt(Enumerable.Range(0, 800).Average(Function(i) Math.Pow(BitConverter.ToInt16(Bytes, (Block * 800 + i) * 2), 2)))
        ' The input's RMS is 8000 / sqrt(2), about 5657.
        Assert.InRange(BlockRMS(9), 0, 100)
        Assert.InRange(BlockRMS(19), 5000, 6200)
    End Sub

    <Fact>
    Public Sub ScopeSpectrumOfAToneHasItsPeakAtTheTonesFrequency()
        Main.WaveOutID = "None"
        Main.LeftSpeakerOut = 30
        Main.RightSpeakerOut = 30
        Main.ScopeMode = 2
        Dim Scope() As Object = Nothing
        ' 25 ms of a stereo 1000 Hz tone at 22050 Hz.
        Dim Samples(1101) As Short
        For i As Integer = 0 To Samples.Length - 1
            Samples(i) = CShort(Math.Round(8000 * Math.Sin(2 * Math.PI * 1000 * (i \ 2) / 22050)))
        Next
        Try
            Using Processer As New PlaybackProcesser("Stereo", 22050)
                AddHandler Processer.UpdateGUI, Sub(Code As Integer, Data As Object)
                                                    If Code = NotifyCode.RefreshScope Then Scope = CType(Data, Object())
                                                End Sub
                ' The first block only starts the processor's clock; the next, past the
                ' meters' refresh time, is the one handed on.
                Processer.AudioIn(PlaybackRecord.Playback, Samples)
                Threading.Thread.Sleep(60)
                Processer.AudioIn(PlaybackRecord.Playback, Samples)
            End Using
        Finally
            Main.ScopeMode = 0
        End Try
        Assert.Equal(22050, CInt(Scope(0)))
        Dim Spectrum() As Double = CType(Scope(1), Double()())(0)
        Dim Peak As Integer = Array.IndexOf(Spectrum, Spectrum.Max)
        ' AudioScope.DrawGraph reads bin i as (i + 1) times half the sample rate over the bin
        ' count, shows a peak only from 0.3 after dividing by the sample rate, and fills its
        ' height at 149.
        Assert.InRange((Peak + 1) * 22050 / 2 / Spectrum.Length, 1000 - 22, 1000 + 22)
        Assert.InRange(Spectrum(Peak) / 22050, 0.3, 149)
    End Sub

    <Fact>
    Public Sub RecorderListsItsRecordingWithTheChannelHeard()
        Main.ProgramDataFilesPath = NewFolder()
        ' The recorder builds its paths with Windows separators. Mono maps them when a file is
        ' opened, but not when a folder is made or a file is looked for, so the folder is made here.
        Main.RecordingFolder = "AppTests\" & Guid.NewGuid.ToString("N") & "\"
        Directory.CreateDirectory(Main.RecordingFolder.Replace("\"c, Path.DirectorySeparatorChar))
        Main.RecordingOrganize = String.Empty
        Main.RadioResponding = True
        Main.ScannerData1 = New ScannerData With {.ChannelName = "Fire Dispatch", .Frequency = "154.4150", .SystemName = "County"}
        Main.fMain = New FrmMain
        Main.ProgramFinishedLoading = True
        Main.RecorderMode = 1
        Main.PreRecordTime = "Off"
        Main.AudioFormatREC = AudioQuality.WAV
        General.RecordList.Clear()
        Try
            Main.fMain.WaveInRec = New PlaybackProcesser("Mono", 8000)
            Main.FileRecord1 = New FileRecording("Mono", 8000, AudioQuality.WAV)
            ' Not disposed: its Dispose closes the winmm player, which is Windows only.
            Dim Rec As New Recorder
            Rec.CheckOrChangeFolderLocation()
            Rec.StartRecordLogging(1, Now)
            Assert.Equal(1, General.RecordList.Count)
            Assert.Equal("Record", General.RecordList(0).Style)
            Rec.StopRecordLogging(1)
            Dim Row As RecordingData = General.RecordList(0)
            Assert.Equal("Fire Dispatch", Row.ChannelTextTag)
            Assert.Equal("154.4150", Row.Frequency)
            Assert.True(File.Exists((Row.Path & Row.Filename).Replace("\"c, Path.DirectorySeparatorChar)))
        Finally
            Main.FileRecord1 = Nothing
            Main.fMain.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UnitHeardIsRecordedAndListedUnderItsUID()
        Main.ProgramDataFilesPath = NewFolder()
        Main.RecordingUIDFolder = "AppTests\" & Guid.NewGuid.ToString("N") & "\"
        Directory.CreateDirectory(Main.RecordingUIDFolder.Replace("\"c, Path.DirectorySeparatorChar))
        Main.RecordingUIDOrganize = String.Empty
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Main.RadioResponding = True
        Main.PreRecordTime = "Off"
        Main.AudioFormatREC = AudioQuality.WAV
        Main.ChannelsRecord = "Mono"
        Main.SampleRateREC = 8000
        Main.WaveOutID = "None"
        General.UIDList.Clear()
        Dim Poll = Function(Unit As String, Sig As Integer) "GSI,<XML>," & vbCr & "<ScannerInfo Mode=""Trunk Scan""><System Name=""Metro Trunk"" />" &
            "<Department Name=""Police"" /><TGID Name=""Dispatch TG"" TGID=""1201"" />" & Unit & "<Property VOL=""5"" SQL=""2"" Sig=""" & Sig & """ /></ScannerInfo>" & vbCr
        Dim Record As CheckBox = CType(Main.fMain.Controls.Find("RecorderUIDCheckBox101", True)(0), CheckBox)
        Try
            AnsweringMessages(Sub() Record.Checked = True)
            Main.fMain.rxReturnPoll = Poll("<UnitID Name=""Engine 5"" U_Id=""1234"" />", 3)
            Main.fMain.ProcessRXData()
            Assert.Equal("Record", General.UIDList.Single.Style)
            Dim Samples(799) As Short
            For Block As Integer = 0 To 4
                Samples(Block) = 1000
                Threading.Thread.Sleep(5)
                Main.fMain.WaveInRec.AudioIn(PlaybackRecord.Radio, Samples)
            Next
            ' The unit stops transmitting: its recording is closed.
            Main.fMain.rxReturnPoll = Poll(String.Empty, 0)
            Main.fMain.ProcessRXData()
            Dim Row As UIDData = General.UIDList.Single
            Assert.Equal("1234", Row.UIDNumber)
            Assert.Equal("Engine 5", Row.UIDAfter)
            Assert.Equal("Metro Trunk - UID- 1234.wav", Row.Filename)
            Using Reader As New NAudio.Wave.WaveFileReader((Row.Path & Row.Filename).Replace("\"c, Path.DirectorySeparatorChar))
                Assert.Equal(Samples.Length * 5 * 2, CInt(Reader.Length))
            End Using
        Finally
            Record.Checked = False
            General.UIDList.Clear()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub DeletingSelectedRecordingsDeletesTheirFiles()
        DatabaseDTests.StartMain("NONE")
        Dim Folder As String = NewFolder()
        General.RecordList.Clear()
        Try
            For Each Name As String In {"a.wav", "b.wav"}
                File.WriteAllText(Folder & Name, "recorded")
                General.RecordList.Add(New RecordingData(Name, "False", "", "", "", "", "", "", "", "", "", "", "", "", Folder, "", "", "", ""))
            Next
            Dim Grid As DataGridView = CType(Main.fMain.Controls.Find("DataGridView9", True)(0), DataGridView)
            Grid.RowCount = 2
            Grid.ClearSelection()
            Grid.Rows(0).Selected = True
            Main.fMain.DeleteRecordFilesSelected(True)
            Assert.False(File.Exists(Folder & "a.wav"))
            Assert.True(File.Exists(Folder & "b.wav"))
            Assert.Equal("b.wav", General.RecordList.Single.Filename)
            Assert.Equal(1, Grid.RowCount)
        Finally
            General.RecordList.Clear()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub FindAndDeleteFromTheRecordingsAndUIDGridsDeletesTheFoundRecordings()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Dim Folder As String = NewFolder()
        General.RecordList.Clear()
        General.UIDList.Clear()
        For Each Name As String In {"Fire.wav", "Police.wav", "Fire UID.wav", "Police UID.wav"}
            File.WriteAllText(Folder & Name, "recorded")
        Next
        For Each Name As String In {"Fire.wav", "Police.wav"}
            General.RecordList.Add(New RecordingData(Name, "False", "", "", "", "", "", "", "", "", "", "", "", "", Folder, "", "", "", ""))
            General.UIDList.Add(New UIDData("", "", "", "", "", "", "", "", "", "", "", "", "", "", Folder, Name.Replace(".wav", " UID.wav"), "False"))
        Next
        Dim Tabs As TabControl = CType(Main.fMain.Controls.Find("TabControl1", True)(0), TabControl)
        Try
            For Each Page As String In {"TabPage3", "TabPage7"}
                Tabs.SelectedTab = CType(Tabs.Controls.Find(Page, False)(0), TabPage)
                Dim Grid As DataGridView = Tabs.SelectedTab.Controls.OfType(Of DataGridView).Single
                Grid.RowCount = 2
                ' The grid's menu opens Find & Replace on the grid of the page shown.
                Grid.ContextMenuStrip.Items(0).PerformClick()
                Dim Frm As FrmFindReplace = Main.FrmFindReplace1
                Application.DoEvents()
                Assert.EndsWith(If(Page = "TabPage3", "Recorder", "UID Logging"), Frm.Text)
                Frm.ComboBox3.SelectedItem = Frm.ComboBox3.Items.Cast(Of MyList).First(Function(i) i.HiddenData = "Filename")
                Frm.TextBoxFR1.Text = "fire*"
                AnsweringMessages(Sub() Frm.Button5.PerformClick())
                Frm.Close()
                Assert.Equal(1, Grid.RowCount)
            Next
            Assert.Equal("Police.wav", General.RecordList.Single.Filename)
            Assert.Equal("Police UID.wav", General.UIDList.Single.Filename)
            Assert.Equal({"Police UID.wav", "Police.wav"}, Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray)
        Finally
            General.RecordList.Clear()
            General.UIDList.Clear()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub WebServerServesItsPageAndLogsInByPassword()
        Main.ProgramDataFilesPath = NewFolder()
        Main.ScannerData1 = New ScannerData With {.ChannelName = "Fire Dispatch"}
        Main._RadioType = Main.RadioType.BCD996XT
        Main.VirtualScanner1 = New VirtualScanner
        Dim Served As String = NewFolder()
        File.WriteAllText(Served & "rec.txt", "recorded")
        Dim Port As Integer = FreePort()
        Dim [Error] As String = String.Empty
        Using Server As New WebServer(Port, False, False, Served, "Test Scanner", "County Fire", String.Empty, String.Empty,
                                      "audio1", "monitor1", "control1", "files1", "master1", 16, "Mono", 8000,
                                      10, "stream", False, False, "Scanner", String.Empty, [Error])
            Assert.Equal(String.Empty, [Error])
            WaitForPort(Port)

            Dim Page As String = Exchange(Port, "GET / HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & vbCrLf)
            Assert.True(Page.StartsWith("HTTP/1.1 200"), Page)
            Assert.Contains("<html", Page, StringComparison.OrdinalIgnoreCase)

            ' The page's log-in form posts its fields in X-Custom-Header.
            Dim Refused As String = Exchange(Port, "POST / HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "X-Custom-Header: password=wrong&login=Log In" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf)
            Assert.Contains("Incorrect Password", Refused)
            Assert.Contains("Incorrect Password", Exchange(Port, "POST / HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "X-Custom-Header: password=CONTROL1&login=Log In" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf))

            Dim Accepted As String = Exchange(Port, "POST / HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "X-Custom-Header: password=control1&login=Log In" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf)
            Assert.StartsWith("HTTP/1.1 303", Accepted)
            Dim Cookie As String = Accepted.Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Set-Cookie: ws3=")).Substring(12).Split(";"c)(0)
            ' With the control password's cookie the page offers control.
            Dim Controlled As String = Exchange(Port, "GET / HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "Cookie: " & Cookie & vbCrLf & vbCrLf)
            Assert.Contains("Serve Scanner Control Mode", Controlled)
            Assert.DoesNotContain("Serve Scanner Control Mode", Page)

            ' The audio stream asks for a password of its own, given after the stream's name.
            Assert.StartsWith("HTTP/1.1 403", Exchange(Port, "GET /stream%20wrong HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & vbCrLf))
            Assert.StartsWith("HTTP/1.1 403", Exchange(Port, "GET /stream%20AUDIO1 HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & vbCrLf))
            Dim Stream As String = Exchange(Port, "GET /stream%20audio1 HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "Icy-MetaData: 1" & vbCrLf & vbCrLf)
            Assert.StartsWith("HTTP/1.1 200", Stream)
            Assert.Contains("Content-Type: audio/mpeg", Stream)
            Assert.Contains("icy-metaint:1000", Stream)

            ' The served folder's files need the files password.
            Assert.Contains("Unable To Access Folders & Files", Exchange(Port, "GET /rec.txt HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & vbCrLf))
            Dim Files As String = Exchange(Port, "POST / HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "X-Custom-Header: password=files1&login=Log In" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf)
            Dim FilesCookie As String = Files.Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Set-Cookie: ws4=")).Substring(12).Split(";"c)(0)
            Assert.EndsWith(vbCrLf & vbCrLf & "recorded", Exchange(Port, "GET /rec.txt HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "Cookie: " & FilesCookie & vbCrLf & vbCrLf), StringComparison.Ordinal)

            ' A certificate authority's challenge is answered from the program's data folder.
            Directory.CreateDirectory(Main.ProgramDataFilesPath & ".well-known/acme-challenge")
            File.WriteAllText(Main.ProgramDataFilesPath & ".well-known/acme-challenge/tok1", "tok1.key")
            Assert.EndsWith(vbCrLf & vbCrLf & "tok1.key", Exchange(Port, "GET /.well-known/acme-challenge/tok1 HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & vbCrLf))

            ' A WebSocket key holding "+" is answered with its own accept value.
            Dim Key As String = "+3JJHMbDL1EzLkh9GBhXDw=="
            Dim Accept As String = Convert.ToBase64String(System.Security.Cryptography.SHA1.Create.ComputeHash(Encoding.ASCII.GetBytes(Key & "258EAFA5-E914-47DA-95CA-C5AB0DC85B11")))
            Assert.Contains("Sec-WebSocket-Accept: " & Accept & vbCrLf, Exchange(Port, "GET / HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "Upgrade: websocket" & vbCrLf & "Connection: Upgrade" & vbCrLf & "Sec-WebSocket-Key: " & Key & vbCrLf & vbCrLf))

            ' On the open socket a ping whose count is no number gets no answer, and the next ping
            ' is answered with its count of A's.
            Using Client As New TcpClient
                Client.Connect(IPAddress.Loopback, Port)
                Client.ReceiveTimeout = 1000
                Dim Socket As NetworkStream = Client.GetStream
                Dim Upgrade() As Byte = Encoding.ASCII.GetBytes("GET / HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & "Upgrade: websocket" & vbCrLf & "Connection: Upgrade" & vbCrLf & "Sec-WebSocket-Key: " & Key & vbCrLf & vbCrLf)
                Socket.Write(Upgrade, 0, Upgrade.Length)
                Dim Buffer(8191) As Byte
                Socket.Read(Buffer, 0, Buffer.Length)
                For Each Ping As String In {"T,x", "T,3"}
                    ' A client frame: text, masked with a zero key.
                    Dim Frame() As Byte = New Byte() {&H81, CByte(&H80 Or Ping.Length), 0, 0, 0, 0}.Concat(Encoding.ASCII.GetBytes(Ping)).ToArray
                    Socket.Write(Frame, 0, Frame.Length)
                    Threading.Thread.Sleep(300)
                Next
                Dim Replies As String = Encoding.GetEncoding(28591).GetString(Buffer, 0, Socket.Read(Buffer, 0, Buffer.Length))
                Assert.Equal(Chr(&H81) & Chr(5) & "T,AAA", Replies)
            End Using

            Server.StopServer(String.Empty)
        End Using
    End Sub

    <Fact>
    Public Sub WebServerInputReachesItsListenersAsMP3()
        Main.ProgramDataFilesPath = NewFolder()
        Main.ScannerData1 = New ScannerData With {.ChannelName = "Fire Dispatch"}
        Main._RadioType = Main.RadioType.BCD996XT
        Main.VirtualScanner1 = New VirtualScanner
        Main.WaveInIDWS = "Primary Sound Capture Device"
        Main.ChannelsWS = "Mono"
        Main.SampleRateWS = 8000
        Main.mp3BitRateWS = 16
        Main.fMain = New FrmMain
        ' The servers' messages go to the window's status strip.
        Dim WindowHandle As IntPtr = Main.fMain.Handle
        Dim Port As Integer = FreePort()
        Dim [Error] As String = String.Empty
        Dim Samples(199) As Short
        For i As Integer = 0 To Samples.Length - 1
            Samples(i) = CShort(Math.Round(8000 * Math.Sin(2 * Math.PI * 440 * i / 8000)))
        Next
        Try
            Main.fMain.WebServer1 = New WebServer(Port, False, False, NewFolder(), "Test Scanner", "County Fire", String.Empty, String.Empty,
                                                  "audio1", "monitor1", "control1", "files1", "master1", 16, "Mono", 8000,
                                                  0, "stream", False, False, "Scanner", String.Empty, [Error])
            WaitForPort(Port)
            Main.fMain.StartWaveInWS(False)
            Using Client As New TcpClient
                Client.Connect(IPAddress.Loopback, Port)
                Client.ReceiveTimeout = 1000
                Dim Request() As Byte = Encoding.ASCII.GetBytes("GET /stream%20audio1 HTTP/1.1" & vbCrLf & "Host: localhost" & vbCrLf & vbCrLf)
                Client.GetStream.Write(Request, 0, Request.Length)
                Threading.Thread.Sleep(300)
                ' The input's blocks come in at the capture's pace, 25 ms each.
                For Block As Integer = 0 To 59
                    Main.fMain.WaveInWS.AudioIn(PlaybackRecord.WebServer, Samples)
                    Threading.Thread.Sleep(25)
                Next
                Dim Received As New List(Of Byte)
                Dim Buffer(8191) As Byte
                Try
                    Do
                        Dim Count As Integer = Client.GetStream.Read(Buffer, 0, Buffer.Length)
                        If Count <= 0 Then Exit Do
                        Received.AddRange(Buffer.Take(Count))
                    Loop
                Catch ex As IOException
                End Try
                Dim Reply As String = Encoding.GetEncoding(28591).GetString(Received.ToArray)
                Assert.StartsWith("HTTP/1.1 200", Reply)
                Dim Body As Integer = Reply.IndexOf(vbCrLf & vbCrLf) + 4
                Using Audio As New MemoryStream(Received.Skip(Body).ToArray)
                    Dim Frame As NAudio.Wave.Mp3Frame = NAudio.Wave.Mp3Frame.LoadFromStream(Audio)
                    Assert.NotNull(Frame)
                    Assert.Equal(8000, Frame.SampleRate)
                    Assert.Equal(16000, Frame.BitRate)
                End Using
            End Using
        Finally
            Main.fMain.StopServers()
            Main.fMain.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ScannerOverIPAcceptsThePasswordAndRefusesAnother()
        Main._RadioType = Main.RadioType.BCD996XT
        Dim Port As Integer = FreePort()
        Dim Key As String = "32EI70789D819CFi53454Ou9", IV As String = "37G26D45"
        Dim Frame = Function(Data As String) "STARTDAT " & (Data.Length + 22).ToString.PadLeft(5, "0"c) & " " & Data & " ENDDAT"
        Using Server As New SOIP_Server(Port, "secret", 5)
            ' The control client's instance, from its line in the client list, and whether it left the list.
            Dim Instance As String = Nothing
            Dim Gone As New Threading.ManualResetEventSlim
            AddHandler Server.UpdateGUI, Sub(Code As Integer, Data As Object)
                                             If Code = 5 AndAlso CStr(Data).Contains(",    C,") Then Instance = CStr(Data).Split(","c).Last
                                             If Code = 6 AndAlso CStr(Data) = Instance Then Gone.Set()
                                         End Sub
            Dim Commands As New Concurrent.ConcurrentQueue(Of String)
            AddHandler Server.ConnectionDataReceived, Sub(Data As String) Commands.Enqueue(Data)
            WaitForPort(Port)
            Dim Refused As String = Exchange(Port, Frame("PS17,VERSION=1,PASSWORD=" & PSS.a8("guess", Key, IV)))
            Assert.Contains("PS20", Refused)
            Using Client As New TcpClient
                Client.Connect(IPAddress.Loopback, Port)
                Client.ReceiveTimeout = 2000
                Dim Out() As Byte = Encoding.ASCII.GetBytes(Frame("PS17,VERSION=1,PASSWORD=" & PSS.a8("secret", Key, IV)))
                Client.GetStream.Write(Out, 0, Out.Length)
                Dim Reply As String = String.Empty
                Dim Buffer(4095) As Byte
                Dim Waited As Stopwatch = Stopwatch.StartNew
                Do While Not Reply.Contains("PS02") AndAlso Waited.ElapsedMilliseconds < 3000
                    Reply &= Encoding.ASCII.GetString(Buffer, 0, Client.GetStream.Read(Buffer, 0, Buffer.Length))
                Loop
                Assert.Contains("PS02,BCD996XT", Reply)
                Server.SendDataClients("SCN Fire Dispatch")
                Reply = String.Empty
                Waited.Restart()
                Do While Not Reply.Contains("Fire Dispatch") AndAlso Waited.ElapsedMilliseconds < 3000
                    Reply &= Encoding.ASCII.GetString(Buffer, 0, Client.GetStream.Read(Buffer, 0, Buffer.Length))
                Loop
                Assert.Contains("SCN Fire Dispatch", Reply)
                ' The same key pressed twice, both frames in one packet, is carried out twice.
                Out = Encoding.ASCII.GetBytes(Frame("PS31,KEY,S,P") & Frame("PS31,KEY,S,P"))
                Client.GetStream.Write(Out, 0, Out.Length)
                Assert.True(Threading.SpinWait.SpinUntil(Function() Commands.Count = 2, 3000), Commands.Count.ToString)
            End Using
            ' A client that closes without saying so leaves the list.
            Assert.True(Gone.Wait(3000))
            Server.StopServer(String.Empty)
        End Using
    End Sub

    <Fact>
    Public Sub SourceClientLogsInToTheStreamServerAndSendsItsAudio()
        Dim Server As New TcpListener(IPAddress.Loopback, 0)
        Server.Start()
        Dim Port As Integer = CType(Server.LocalEndpoint, IPEndPoint).Port
        Dim Connected As New Threading.ManualResetEventSlim
        Dim Client As New SourceClient("Icecast2", "127.0.0.1", "County Scanner", "County Fire", "Scanner", String.Empty, CStr(Port), "hackme", "/scanner", String.Empty,
                                       True, 32, "Mono", 22050, False)
        AddHandler Client.UpdateGUI, Sub(Code As Integer, Data As Object)
                                         If Code = 50 Then Connected.Set()
                                     End Sub
        Try
            Dim Accepting As Task(Of TcpClient) = Server.AcceptTcpClientAsync()
            Assert.True(Accepting.Wait(5000))
            Using Source As TcpClient = Accepting.Result
                Source.ReceiveTimeout = 3000
                Dim Stream As NetworkStream = Source.GetStream
                Dim Buffer(8191) As Byte
                Dim Request As String = Encoding.ASCII.GetString(Buffer, 0, Stream.Read(Buffer, 0, Buffer.Length))
                Assert.StartsWith("SOURCE /scanner ICE/1.0", Request)
                Assert.Contains("Authorization: Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes("source:hackme")), Request)
                Dim Ok() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf)
                Stream.Write(Ok, 0, Ok.Length)
                Assert.True(Connected.Wait(5000))
                ' Code 50 comes just before the client takes audio, which it does once it is no longer connecting.
                Assert.True(Threading.SpinWait.SpinUntil(Function() Not Client.Connecting, 5000))

                ' Less than the metadata interval, so it arrives as it was given.
                Dim Audio(499) As Byte
                Dim Noise As New Random(1)
                Noise.NextBytes(Audio)
                Client.AudioMP3(Audio)
                ' Zero-byte keep-alive padding goes out first when this thread is slower than 2 s
                ' to send the audio; the audio's first byte is not zero.
                Dim Received As New List(Of Byte)
                Do While Received.SkipWhile(Function(B) B = 0).Count < Audio.Length AndAlso Received.Count < 5000
                    Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                    If Count <= 0 Then Exit Do
                    Received.AddRange(Buffer.Take(Count))
                Loop
                Assert.Equal(Audio, Received.SkipWhile(Function(B) B = 0).Take(Audio.Length).ToArray)
            End Using
        Finally
            Client.Dispose()
            Server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub WebhookPostsTheChannelAsJson()
        Dim Port As Integer = FreePort()
        Using Listener As New HttpListener
            Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
            Listener.Start()
            Main._RadioType = Main.RadioType.SDS200
            Main.ScannerData1 = New ScannerData With {.Frequency = "154.4150", .ChannelName = "Fire Dispatch", .SystemName = "County"}
            Main.WebhookURL = "http://127.0.0.1:" & Port & "/hook"
            Dim Posting As Task = Webhook.SendHttpPostJsonChannelInfo()
            Dim Getting As Task(Of HttpListenerContext) = Listener.GetContextAsync()
            Assert.True(Getting.Wait(5000))
            Dim Context As HttpListenerContext = Getting.Result
            Dim Json As String
            Using Reader As New StreamReader(Context.Request.InputStream)
                Json = Reader.ReadToEnd
            End Using
            Context.Response.Close()
            Assert.True(Posting.Wait(5000))
            Assert.Equal("POST", Context.Request.HttpMethod)
            Assert.StartsWith("application/json", Context.Request.ContentType)
            Dim Info = Newtonsoft.Json.Linq.JObject.Parse(Json)
            Assert.Equal("SDS200", CStr(Info("Scanner_Type")))
            Assert.Equal("154.4150", CStr(Info("Frequency")))
            Assert.Equal("Fire Dispatch", CStr(Info("Channel_Name")))
            Assert.False(CBool(Info("Lock_Out")))
        End Using
    End Sub

End Class
