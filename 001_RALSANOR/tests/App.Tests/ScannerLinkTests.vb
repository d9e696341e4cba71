Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' The main window's scanner link beyond the first poll: the reply kinds of each scanner family
''' as ProcessRXData reads them, a key of the virtual scanner against the scanner stand-in, and a
''' scanner that stops answering.
''' </summary>
<Collection("Main")>
Public Class ScannerLinkTests

    ''' <summary>A main window that is not shown, with its virtual scanner, for the parser alone.</summary>
    Private Shared Function NewParser(Model As Main.RadioType, ScannerClass As Integer) As FrmMain
        Main.ProgramFinishedLoading = False
        Main.VirtualScanner1 = New VirtualScanner
        Main.ScannerData1 = New ScannerData
        Main._RadioType = Model
        Main.ScannerClass = ScannerClass
        Main.DisplayData = String.Empty
        Main.fMain = New FrmMain
        Main.dmMain = Main.fMain
        Return Main.fMain
    End Function

    <Fact>
    Public Sub ClassOneScreensAreJoinedFromTheirBracketedPieces()
        Dim Rows() As String = {"SCAN   BANK 1   ", "County Fire Disp", " 154.4300 FM    ", "SQL 2 VOL 5     "}
        Dim f As FrmMain = NewParser(Main.RadioType.BC785D, 1)
        Try
            f.rxReturnPoll = "IDN BC785D" & vbCr & "MD 02" & vbCr & "LCD " & String.Concat(Rows.Select(Function(r) "[" & r & "][" & New String(" "c, 16) & "]")) & vbCr
            f.ProcessRXData()
            Assert.Equal(128, Main.DisplayData.Length)
            Assert.Equal(Rows(1), Main.DisplayData.Substring(32, 16))

            ' The BC780XLT sends its screen as two lines that make 126 characters together.
            Main._RadioType = Main.RadioType.BC780XLT
            f.rxReturnPoll = "LINE1 [" & (Rows(0) & Rows(1)).PadRight(92) & "]" & vbCr & "LINE2 [  " & Rows(2) & Rows(3) & "]" & vbCr
            f.ProcessRXData()
            Assert.Equal(126, Main.DisplayData.Length)
            Assert.StartsWith(Rows(0) & Rows(1), Main.DisplayData)
            Assert.EndsWith(Rows(3), Main.DisplayData)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub StatusAndChannelRepliesFillTheDisplayAndTheScannerData()
        Dim f As FrmMain = NewParser(Main.RadioType.BCD996XT, 2)
        Try
            f.rxReturnPoll = "STS,011,SCAN            ,                ,County Fire Disp,                ,154.4300 FM     ,                ,0,0,0,0,0,0,BLUE,3" & vbCr &
                "GLG,0154.4300,FM,0,0,County Public Safety,Dispatch,County Fire Disp,1,0,1,1," & vbCr
            f.ProcessRXData()
            ' The display keeps the form and its four text/attribute pairs, not the status fields.
            Assert.Equal("011,SCAN            ,                ,County Fire Disp,                ,154.4300 FM     ,                ,", Main.DisplayData)
            Assert.Equal("0154.4300", Main.ScannerData1.Frequency)
            Assert.Equal("County Fire Disp", Main.ScannerData1.ChannelName)
            Assert.Equal(String.Empty, Main.ScannerData1.TalkGroup)
            Assert.True(Main.ScannerData1.Activity)

            ' A GLG whose first field holds no decimal point names a talk group.
            f.rxReturnPoll = "GLG,1201,NFM,,0,Metro Trunk,Police,Dispatch TG,1,0,,," & vbCr
            f.ProcessRXData()
            Assert.Equal("1201", Main.ScannerData1.TalkGroup)
            Assert.Equal("Metro Trunk", Main.ScannerData1.SystemName)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TheScannerInfoOnTheLinesAfterGsiFillsTheScannerData()
        Dim f As FrmMain = NewParser(Main.RadioType.BCD536HP, 3)
        Try
            f.rxReturnPoll = "GSI,<XML>," & vbCr & "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCr &
                "<ScannerInfo Mode=""Conventional Scan"" V_Screen=""conventional_scan"">" & vbCr &
                "<MonitorList Name=""Full Database"" />" & vbCr & "<System Name=""County Public Safety"" />" & vbCr &
                "<Department Name=""Dispatch"" />" & vbCr & "<ConvFrequency Name=""Sheriff Dispatch"" Freq=""155.5650MHz"" />" & vbCr &
                "<Property VOL=""5"" SQL=""2"" Rssi=""0.650"" />" & vbCr & "</ScannerInfo>" & vbCr
            f.ProcessRXData()
            Assert.Equal("Conventional Scan", Main.ScannerData1.InfoMode)
            Assert.Equal("Full Database", Main.ScannerData1.FavoriteName)
            Assert.Equal("County Public Safety", Main.ScannerData1.SystemName)
            Assert.Equal("Dispatch", Main.ScannerData1.GroupName)
            Assert.Equal("Sheriff Dispatch", Main.ScannerData1.ChannelName)
            Assert.Equal("155.5650", Main.ScannerData1.Frequency)
            Assert.Equal("0.650", Main.ScannerData1.Rssi1)
            Assert.Equal("CONVENTIONAL SCAN", f.GetScannerModeText)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>Walks up from the test's folder to the checkout that holds stubs/.</summary>
    Private Shared Function StandInPath() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do While d IsNot Nothing
            Dim p As String = Path.Combine(d.FullName, "stubs", "scanner", "scanner_standin.py")
            If File.Exists(p) Then Return p
            d = d.Parent
        Loop
        Throw New FileNotFoundException("scanner_standin.py")
    End Function

    Private Shared Function FreeUdpPort() As Integer
        Using u As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            Return CType(u.Client.LocalEndPoint, IPEndPoint).Port
        End Using
    End Function

    ''' <summary>Shows the main window against the scanner on the given loopback UDP port.</summary>
    Private Shared Sub StartProgram(Port As Integer)
        Main.ProgramDataFilesPath = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Main.VirtualScanner1 = Nothing
        Main.ScannerData1 = New ScannerData
        Main.DisplayData = String.Empty
        Main.CommPort = "URL"
        Main.URLDataList = New List(Of String) From {"127.0.0.1"}
        Main.URLDataUDPScannerPort = Port
        Main.fMain = New FrmMain
        Main.dmMain = Main.fMain
        Main.ProgramFinishedLoading = True
        Main.ProgramClosing = False
        Main.fMain.Show()
    End Sub

    Private Shared Sub StopProgram()
        Main.ProgramClosing = True
        Main.fMain.Close()
        Main.fMain.Dispose()
        Main.ProgramClosing = False
        Main.ProgramFinishedLoading = False
    End Sub

    Private Shared Function WaitFor(Condition As Func(Of Boolean), Milliseconds As Integer) As Boolean
        Dim Waited As Stopwatch = Stopwatch.StartNew
        Do Until Condition()
            If Waited.ElapsedMilliseconds > Milliseconds Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    <Fact>
    Public Sub AKeyOfTheVirtualScannerReachesTheScannerAndTheDisplayFollows()
        Dim Port As Integer = FreeUdpPort()
        Dim StandIn As Process = Process.Start(New ProcessStartInfo("python3", """" & StandInPath() & """ --model BCD536HP --address 127.0.0.1 --port " & Port) With {.UseShellExecute = False, .CreateNoWindow = True})
        Try
            ' The stand-in is up once it answers a model query.
            Using Probe As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
                Probe.Client.ReceiveTimeout = 200
                Assert.True(WaitFor(Function()
                                        Try
                                            Probe.Send(Encoding.ASCII.GetBytes("MDL" & vbCr), 4, New IPEndPoint(IPAddress.Loopback, Port))
                                            Dim From As New IPEndPoint(IPAddress.Any, 0)
                                            Return Encoding.ASCII.GetString(Probe.Receive(From)).StartsWith("MDL,")
                                        Catch ex As SocketException
                                            Return False
                                        End Try
                                    End Function, 5000))
            End Using
            StartProgram(Port)
            Try
                Assert.True(WaitFor(Function() Main.ScannerData1.InfoMode = "Conventional Scan", 10000))
                Assert.Equal(Main.RadioType.BCD536HP, Main._RadioType)
                Assert.Contains("County Public Safety", Main.DisplayData)

                ' ScannerButton4 is MENU on this front panel: a short press sends KEY,M,P.
                Main.VirtualScanner1.ButtonMouseDown("ScannerButton4")
                Main.VirtualScanner1.ButtonMouseUp("ScannerButton4")
                Assert.True(WaitFor(Function() Main.ScannerData1.InfoMode = "Menu tree", 5000))
                Assert.Contains("M E N U", Main.DisplayData)
                Assert.Equal("MENU TREE", Main.fMain.GetScannerModeText)
            Finally
                StopProgram()
            End Try
        Finally
            StandIn.Kill()
            StandIn.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AScannerOverIPControlClientsCommandReachesTheScannerAndItGetsTheStatus()
        Dim Port As Integer = FreeUdpPort()
        Dim StandIn As Process = Process.Start(New ProcessStartInfo("python3", """" & StandInPath() & """ --model BCD536HP --address 127.0.0.1 --port " & Port) With {.UseShellExecute = False, .CreateNoWindow = True})
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Main.SOIP_S_Port = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        Main.SOIP_S_Password = "secret"
        Main.SOIP_S_AutoStart = True
        Try
            ' The server starts with the window, which says that no input device can be opened.
            AudioServerTests.AnsweringMessages(Sub() StartProgram(Port))
            Try
                Assert.True(WaitFor(Function() Main.ScannerData1.InfoMode = "Conventional Scan", 10000))
                Using Client As New TcpClient
                    Client.Connect(IPAddress.Loopback, Main.SOIP_S_Port)
                    Dim Received As New StringBuilder
                    Dim Reader As New Threading.Thread(Sub()
                                                           Dim Buffer(65535) As Byte
                                                           Try
                                                               Do
                                                                   Dim Count As Integer = Client.GetStream.Read(Buffer, 0, Buffer.Length)
                                                                   If Count <= 0 Then Exit Do
                                                                   SyncLock Received
                                                                       Received.Append(Encoding.GetEncoding(28591).GetString(Buffer, 0, Count))
                                                                   End SyncLock
                                                               Loop
                                                           Catch ex As Exception
                                                           End Try
                                                       End Sub) With {.IsBackground = True}
                    Reader.Start()
                    Dim Send = Sub(Data As String)
                                   Dim Out() As Byte = Encoding.ASCII.GetBytes("STARTDAT " & (Data.Length + 22).ToString.PadLeft(5, "0"c) & " " & Data & " ENDDAT")
                                   Client.GetStream.Write(Out, 0, Out.Length)
                               End Sub
                    Dim Got = Function(Text As String) WaitFor(Function()
                                                                   SyncLock Received
                                                                       Return Received.ToString.Contains(Text)
                                                                   End SyncLock
                                                               End Function, 8000)
                    Send("PS17,VERSION=1,PASSWORD=" & PSS.a8("secret", "32EI70789D819CFi53454Ou9", "37G26D45"))
                    Assert.True(Got("PS02,BCD536HP"))
                    ' The Remote tab lists the control client.
                    Dim Clients As ListBox = CType(Main.fMain.Controls.Find("ListBox1", True)(0), ListBox)
                    Assert.True(WaitFor(Function() Clients.Items.Count = 1, 2000))
                    Assert.Contains(",    C,", CStr(Clients.Items(0)))
                    ' MENU pressed on the client goes to the scanner; its status comes back.
                    Send("PS31,KEY,M,P")
                    Assert.True(Got("STS,011000, -- M E N U --"))
                    Assert.Equal("Menu tree", Main.ScannerData1.InfoMode)
                End Using
            Finally
                StopProgram()
            End Try
        Finally
            Main.SOIP_S_AutoStart = False
            StandIn.Kill()
            StandIn.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AScannerThatStopsAnsweringIsShownAsNoReply()
        Dim Scanner As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
        ' Only the model query at the start is answered; every poll after it goes unanswered.
        Dim Answering As New Threading.Thread(Sub()
                                                  Try
                                                      Do
                                                          Dim From As New IPEndPoint(IPAddress.Any, 0)
                                                          If Encoding.ASCII.GetString(Scanner.Receive(From)) = "MDL" & vbCr Then
                                                              Dim Out() As Byte = Encoding.ASCII.GetBytes("MDL,SDS200" & vbCr)
                                                              Scanner.Send(Out, Out.Length, From)
                                                          End If
                                                      Loop
                                                  Catch ex As SocketException
                                                  End Try
                                              End Sub) With {.IsBackground = True}
        Answering.Start()
        StartProgram(CType(Scanner.Client.LocalEndPoint, IPEndPoint).Port)
        Try
            Dim Status As ToolStripItem = CType(Main.fMain.Controls.Find("StatusStrip1", True)(0), StatusStrip).Items(0)
            Assert.True(WaitFor(Function() Status.Text = "URL - No Reply", 8000))
            Assert.False(Main.RadioResponding)
            Assert.Equal(Main.RadioType.SDS200, Main._RadioType)
        Finally
            StopProgram()
            Scanner.Close()
        End Try
    End Sub

End Class
