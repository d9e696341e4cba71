Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' The main window's link to the scanner, against a scanner answering on loopback UDP (the
''' port name "URL"): the model the scanner names, and the poll that fills ScannerData1.
''' </summary>
<Collection("Main")>
Public Class FrmMainTests

    ''' <summary>Answers each CR-terminated command of a datagram as an SDS200 would.</summary>
    Private Shared Function Reply(Command As String) As String
        Select Case Command.Split(","c)(0)
            Case "MDL" : Return "MDL,SDS200"
            Case "STS" : Return "STS,011,Test System,,Fire Dispatch,,0154.4150 NFM,,1,0,0,0,5,OFF,3"
            Case "GLG" : Return "GLG,0154.4150,NFM,0,0,Test System,Dispatch,Fire Dispatch,1,0,,,"
            Case "GSI" : Return "GSI,<XML>,<ScannerInfo Mode=""Conventional Scan""><System Name=""Test System""/><ConvFrequency Name=""Fire Dispatch"" Freq="" 154.4150MHz""/></ScannerInfo>"
            Case Else : Return Command & ",OK"
        End Select
    End Function

    <Fact>
    Public Sub TheModelTheScannerNamesIsUsedAndItsPollFillsTheScannerData()
        Dim Scanner As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
        Dim Answering As New Threading.Thread(Sub()
                                                  Try
                                                      Do
                                                          Dim From As New IPEndPoint(IPAddress.Any, 0)
                                                          Dim Commands() As String = Encoding.ASCII.GetString(Scanner.Receive(From)).Split({vbCr}, StringSplitOptions.RemoveEmptyEntries)
                                                          Dim Out() As Byte = Encoding.ASCII.GetBytes(String.Join(vbCr, Commands.Select(AddressOf Reply)) & vbCr)
                                                          Scanner.Send(Out, Out.Length, From)
                                                      Loop
                                                  Catch ex As SocketException
                                                  End Try
                                              End Sub) With {.IsBackground = True}
        Answering.Start()
        Main.ProgramDataFilesPath = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Main.VirtualScanner1 = Nothing
        Main.ScannerData1 = New ScannerData
        Main._RadioType = Main.RadioType.BC125AT
        Main.CommPort = "URL"
        Main.URLDataList = New List(Of String) From {"127.0.0.1"}
        Main.URLDataUDPScannerPort = CType(Scanner.Client.LocalEndPoint, IPEndPoint).Port
        Main.fMain = New FrmMain
        Main.dmMain = Main.fMain
        Main.ProgramFinishedLoading = True
        Main.ProgramClosing = False
        Try
            Main.fMain.Show()
            Dim Waited As Stopwatch = Stopwatch.StartNew
            Do While Main.ScannerData1.ChannelName = String.Empty AndAlso Waited.ElapsedMilliseconds < 10000
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop

            Assert.Equal(Main.RadioType.SDS200, Main._RadioType)
            Assert.Equal(4, Main.ScannerClass)
            Assert.Equal("Fire Dispatch", Main.ScannerData1.ChannelName)
            Assert.Equal("Test System", Main.ScannerData1.SystemName)
            Assert.Equal("154.4150", Main.ScannerData1.Frequency)
            Assert.Equal("Conventional Scan", Main.ScannerData1.InfoMode)
        Finally
            Main.ProgramClosing = True
            Main.fMain.Close()
            Main.fMain.Dispose()
            Main.ProgramClosing = False
            Main.ProgramFinishedLoading = False
            Scanner.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AnErrorWhileAWindowHandlesAMessageReachesTheThreadExceptionHandler()
        Dim Failure As Exception = Nothing
        Dim Catcher As Threading.ThreadExceptionEventHandler = Sub(s, e) Failure = e.Exception
        AddHandler Application.ThreadException, Catcher
        Try
            Using Window As New BaseForm
                AddHandler Window.Paint, Sub() Throw New InvalidOperationException("Paint failed")
                Window.Show()
                Window.Refresh()
            End Using
        Finally
            RemoveHandler Application.ThreadException, Catcher
        End Try
        Assert.Equal("Paint failed", Failure?.Message)
    End Sub

End Class
