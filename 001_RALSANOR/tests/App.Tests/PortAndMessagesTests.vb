Imports System.Drawing
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text

''' <summary>
''' The main window's port choice, the servers' messages it hands on, the scanner data of the
''' GSI reply, and the profile editor's requests to the program.
''' </summary>
<Collection("Main")>
Public Class PortAndMessagesTests

    ''' <summary>Waits, handling the window's messages, until Done or ten seconds pass.</summary>
    Private Shared Sub WaitFor(Done As Func(Of Boolean))
        Dim Waited As Stopwatch = Stopwatch.StartNew
        Do While Not Done() AndAlso Waited.ElapsedMilliseconds < 30000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub ThePortChosenOnTheMainTabReachesTheScannerAndTheModelFollowsIt()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("SDS200", Port)
        Main.URLDataUDPScannerPort = Port
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Try
            Dim Ports As ComboBox = CType(Main.fMain.Controls.Find("ComboBoxCommPort", True)(0), ComboBox)
            Assert.Equal("None", Ports.SelectedItem)
            Ports.SelectedItem = "URL"
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ports, {EventArgs.Empty})
            WaitFor(Function() Main.ScannerData1.SystemName <> String.Empty)

            Assert.Equal("URL", Main.CommPort)
            Assert.Equal(Main.RadioType.SDS200, Main._RadioType)
            Assert.Equal("County Public Safety", Main.ScannerData1.SystemName)
            Assert.Equal("URL", Ports.SelectedItem)
        Finally
            DatabaseDTests.EndMain()
            StandIn.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub TheSourceClientConnectsAgainAfterTheStreamServerRestarts()
        Dim Server As New TcpListener(IPAddress.Loopback, 0)
        Server.Start()
        Dim Port As Integer = CType(Server.LocalEndpoint, IPEndPoint).Port
        ' The stream server takes the source's log-in and answers OK.
        Dim LogIn = Function() As TcpClient
                        Dim Accepting As Task(Of TcpClient) = Server.AcceptTcpClientAsync()
                        WaitFor(Function() Accepting.IsCompleted)
                        Assert.True(Accepting.IsCompleted)
                        Dim Source As TcpClient = Accepting.Result
                        Dim Buffer(8191) As Byte
                        Assert.StartsWith("SOURCE /scanner", Encoding.ASCII.GetString(Buffer, 0, Source.GetStream.Read(Buffer, 0, Buffer.Length)))
                        Dim Ok() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf)
                        Source.GetStream.Write(Ok, 0, Ok.Length)
                        Return Source
                    End Function
        Main.SCAutoStart = True
        Main.SCAddress = "127.0.0.1"
        Main.SCPort = CStr(Port)
        Main.SCMount = "/scanner"
        Try
            AudioServerTests.AnsweringMessages(Sub() DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP))
            Dim First As TcpClient = LogIn()
            WaitFor(Function() Main.BytesRXSC > 0)
            Threading.Thread.Sleep(300)
            ' The server goes down: with no audio, the source's keep-alive writes fail.
            First.Close()
            Server.Stop()
            Dim Client As SourceClient = Main.fMain.SourceClient1
            WaitFor(Function() Main.fMain.SourceClient1 IsNot Client)
            Server = New TcpListener(IPAddress.Loopback, Port)
            Server.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            Server.Start()
            Using Second As TcpClient = LogIn()
                Assert.NotSame(Client, Main.fMain.SourceClient1)
            End Using
        Finally
            Main.SCAutoStart = False
            DatabaseDTests.EndMain()
            Server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub TheSourceClientLogsInToAServerThatAnswersSevenSecondsLate()
        Dim Server As New TcpListener(IPAddress.Loopback, 0)
        Server.Start()
        Main.SCAutoStart = True
        Main.SCAddress = "127.0.0.1"
        Main.SCPort = CStr(CType(Server.LocalEndpoint, IPEndPoint).Port)
        Main.SCMount = "/scanner"
        Try
            AudioServerTests.AnsweringMessages(Sub() DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP))
            ' The client made at start is closed unanswered; the one that connects again is answered 7 s after its log-in.
            Dim Accepting As Task(Of TcpClient) = Server.AcceptTcpClientAsync()
            WaitFor(Function() Accepting.IsCompleted)
            Accepting.Result.Close()
            Accepting = Server.AcceptTcpClientAsync()
            WaitFor(Function() Accepting.IsCompleted)
            Using Source As TcpClient = Accepting.Result
                Dim Buffer(8191) As Byte
                Assert.StartsWith("SOURCE /scanner", Encoding.ASCII.GetString(Buffer, 0, Source.GetStream.Read(Buffer, 0, Buffer.Length)))
                Dim Asked As Stopwatch = Stopwatch.StartNew
                WaitFor(Function() Asked.ElapsedMilliseconds > 7000)
                Dim Ok() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf)
                Source.GetStream.Write(Ok, 0, Ok.Length)
                ' Logged in, the client stays and sends its keep-alive.
                Dim Reading As Task(Of Integer) = Source.GetStream.ReadAsync(Buffer, 0, Buffer.Length)
                WaitFor(Function() Reading.IsCompleted)
                Assert.True(Reading.Result > 0)
            End Using
        Finally
            Main.SCAutoStart = False
            DatabaseDTests.EndMain()
            Server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub AWebServerWhosePortIsInUseSaysSo()
        Dim Taken As New TcpListener(IPAddress.IPv6Any, 0)
        Taken.Server.DualMode = True
        Taken.Start()
        Main.WSAutoStart = True
        Main.WSPort = CType(Taken.LocalEndpoint, IPEndPoint).Port
        Try
            Dim Shown As List(Of String) = ExitAndEditorsTests.MessagesShown(Sub()
                                                                                 DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
                                                                                 WaitFor(Function() Main.fMain.WebServer1 Is Nothing)
                                                                             End Sub)
            Assert.Contains(Shown, Function(t) t.Contains("Port " & Main.WSPort & " In Use"))
            ' The server that could not listen is let go, so that it can start again.
            Assert.Null(Main.fMain.WebServer1)
        Finally
            Main.WSAutoStart = False
            DatabaseDTests.EndMain()
            Taken.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub TheScannerInfoFillsTheFieldsThatTheDisplayAndTheWebhookRead()
        Dim Free As New TcpListener(IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = CType(Free.LocalEndpoint, IPEndPoint).Port
        Free.Stop()
        Using Listener As New HttpListener
            Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
            Listener.Start()
            Main.WebhookEnable = True
            Main.WebhookURL = "http://127.0.0.1:" & Port & "/hook"
            Main.UseAlertLightorServicesCodesBackColors = 1
            Main.RssiMeterBars = True
            Main.ServicesCodesColorsList = New List(Of String()) From {New String() {"Law Dispatch", "Blue"}}
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
            Try
                Main.fMain.rxReturnPoll = "GSI,<XML>," & vbCr & "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCr &
                    "<ScannerInfo Mode=""Trunk Scan"">" & vbCr & "<System Name=""Metro"" SystemType=""P25 Trunk"" />" & vbCr &
                    "<Department Name=""Police"" />" & vbCr & "<TGID Name=""Dispatch TG"" TGID=""1201"" Avoid=""T-Avoid"" SvcType=""Law Dispatch"" />" & vbCr &
                    "<Property Sig=""3"" Rssi=""0.512"" P25Status=""DMR"" TdmaSlot=""2"" A_Led=""Red"" />" & vbCr & "</ScannerInfo>" & vbCr
                Dim Getting As Task(Of HttpListenerContext) = Listener.GetContextAsync()
                Main.fMain.ProcessRXData()

                ' The display's background takes the alert light while the channel is heard.
                Assert.Equal(Color.Red.ToArgb, Main.VirtualScanner1.Display1.DisplayBackColor1.ToArgb)
                Assert.Equal("Blue", Main.ScannerData1.ServiceColor)
                WaitFor(Function() Getting.IsCompleted)
                Dim Info As Newtonsoft.Json.Linq.JObject
                Using Reader As New StreamReader(Getting.Result.Request.InputStream)
                    Info = Newtonsoft.Json.Linq.JObject.Parse(Reader.ReadToEnd)
                End Using
                Getting.Result.Response.Close()
                Assert.Equal("Red", CStr(Info("Alert_Color")))
                Assert.Equal("Law Dispatch", CStr(Info("Service_Type")))
                Assert.Equal("DMR", CStr(Info("Digital_Status")))
                Assert.Equal("P25 Trunk", CStr(Info("Displayed_System_Type")))
                Assert.Equal("/2", CStr(Info("DMR_Slot")))
                Assert.Equal("3", CStr(Info("RSSI")))
                Assert.True(CBool(Info("Lock_Out")))

                ' An alert light that is off leaves the display's own colour.
                Main.fMain.rxReturnPoll = Main.fMain.rxReturnPoll.Replace("A_Led=""Red""", "A_Led=""Off""")
                Main.fMain.ProcessRXData()
                Assert.Equal("Off", Main.ScannerData1.AlertColor)
                Assert.NotEqual(Color.Red.ToArgb, Main.VirtualScanner1.Display1.DisplayBackColor1.ToArgb)

                ' Without GSI the signal bars come from the status fields after the display's pairs.
                Main.fMain.rxReturnPoll = "STS,011,SCAN,,Fire,,154.4300 FM,,1,0,0,0,0,4,BLUE,3" & vbCr
                Main.fMain.ProcessRXData()
                Assert.Equal("4", Main.ScannerData1.Rssi2)
            Finally
                Main.WebhookEnable = False
                Main.UseAlertLightorServicesCodesBackColors = 0
                Main.RssiMeterBars = False
                Main.ServicesCodesColorsList = New List(Of String())
                DatabaseDTests.EndMain()
            End Try
        End Using
    End Sub

    ''' <summary>Hands the receiver a message as the profile editor's InstancesChannels.SendMessageToProScan sends it.</summary>
    Private Shared Sub FromProfileEditor(From As String, Message As String)
        Dim Serialized As Byte()
        Using ms As New MemoryStream
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bf.Serialize(ms, Message)
            Serialized = ms.ToArray
        End Using
        Dim Data As Byte() = Encoding.GetEncoding(28591).GetBytes("," & From & ",").Concat({CByte(1), CByte(2), CByte(3), CByte(4)}).Concat(Serialized).ToArray
        Dim Buffer As IntPtr = Runtime.InteropServices.Marshal.AllocCoTaskMem(Data.Length)
        Dim LParam As IntPtr = Runtime.InteropServices.Marshal.AllocCoTaskMem(Runtime.InteropServices.Marshal.SizeOf(GetType(Native.COPYDATASTRUCT)))
        Try
            Runtime.InteropServices.Marshal.Copy(Data, 0, Buffer, Data.Length)
            Runtime.InteropServices.Marshal.StructureToPtr(New Native.COPYDATASTRUCT With {.cbData = Data.Length, .lpData = Buffer}, LParam, False)
            FTPReadWriteProfile.ReceiveFromProfileEditor(LParam)
        Finally
            Runtime.InteropServices.Marshal.FreeCoTaskMem(LParam)
            Runtime.InteropServices.Marshal.FreeCoTaskMem(Buffer)
        End Try
    End Sub

    <Fact>
    Public Sub TheProfileEditorsMassStorageRequestGoesToTheScannerAndItsSecondsAreKept()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD536HP", Port)
        Main.ScannerClass = 3
        Main.ProgramClosing = False
        DatabaseATests.OpenLink(Port)
        Try
            FromProfileEditor("Profile Editor SecondsMassStorageMode Changed", "45")
            Assert.Equal(45, Main.SecondsMassStorageMode)
            FromProfileEditor("Profile Editor SendMSM", "045")
            ' The scanner kept the command it was sent.
            Main.SerialPort1.ReadExisting()
            Main.SerialPort1.Write("MSM" & vbCr)
            Dim Reply As String = String.Empty
            WaitFor(Function()
                        Reply &= Main.SerialPort1.ReadExisting
                        Return Reply.EndsWith(vbCr)
                    End Function)
            Assert.Equal("MSM,045", Reply.Trim)
        Finally
            Main.SerialPort1.Close()
            Main.SecondsMassStorageMode = 30
            StandIn.Kill()
        End Try
    End Sub

End Class
