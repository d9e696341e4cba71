Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' The Start-up and Scanner values of File > Options: what the program does at its start, with
''' each poll of the scanner, on a frequency out of range, in a transfer and on exit.
''' </summary>
<Collection("Main")>
Public Class StartScannerOptionsTests

    ''' <summary>Sends a command to the scanner stand-in and returns its reply without the CR.</summary>
    Private Shared Function AskStandIn(Port As Integer, Command As String) As String
        Using Client As New UdpClient
            Client.Client.ReceiveTimeout = 2000
            Client.Connect(IPAddress.Loopback, Port)
            Dim Out() As Byte = Encoding.ASCII.GetBytes(Command & vbCr)
            Client.Send(Out, Out.Length)
            Dim From As New IPEndPoint(IPAddress.Any, 0)
            Return Encoding.ASCII.GetString(Client.Receive(From)).TrimEnd(CChar(vbCr))
        End Using
    End Function

    ''' <summary>Lets the main window poll the scanner for the time given.</summary>
    Private Shared Sub Poll(Milliseconds As Integer)
        Dim Waited As Stopwatch = Stopwatch.StartNew
        Do While Waited.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub LoadDatabaseOpensTheLastDatabaseAtTheStart()
        Dim DmaFile As String = DatabaseDTests.TempFile("Last.xml")
        File.WriteAllText(DmaFile, "<DMA><Record>SIN,,CNV,Kept System,.,0,0,2,0,0,0,AUTO,0,0,0,0,0,0,.,0,0,0,0,0,NONE,0,0,0,0,0,0,0,0,0</Record></DMA>")
        Dim Favorites As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(Favorites, {"TargetModel" & vbTab & "BCDx36HP", "FormatVersion" & vbTab & "1.00", String.Join(vbTab, {"F-List", "County", "", "Off", "On", "Off", "Off"})})
        Main.LoadDBStartUp = True
        Try
            ' The DMA database last opened is kept in the options file.
            Main.ProgramDataFilesPath = Path.GetDirectoryName(DmaFile) & Path.DirectorySeparatorChar
            Main.gsDBFile = DmaFile
            Main.SaveOptions()
            Main.gsDBFile = String.Empty
            Main.LoadOptions()
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
            Assert.True(Main.DBOpen)
            Assert.Equal("Kept System", Main.DynDB_B.TreeView101.Nodes(0).Text)
            Assert.Equal("Database: " & DmaFile, CType(Main.fMain.Controls.Find("StatusStrip1", True)(0), StatusStrip).Items(2).Text)
            DatabaseDTests.EndMain()

            ' The HP and SDS models open the first of the favorites editor's recent files in it.
            Main.MRUList_C = New List(Of String) From {Favorites}
            Main.DBFile_C = String.Empty
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
            Assert.True(Main.DynDB_C IsNot Nothing AndAlso Main.DynDB_C.Visible)
            Assert.Equal(Favorites, Main.DBFile_C)
            Assert.Equal("Favorites Editor - " & Favorites, Main.DynDB_C.Text)
        Finally
            If Main.DynDB_C IsNot Nothing Then Main.DynDB_C.Dispose()
            DatabaseDTests.EndMain()
            Main.LoadDBStartUp = False
            Main.MRUList_C = New List(Of String)
            Main.DynDB_C = Nothing
            Main.DBFile_C = String.Empty
            Main.DBOpen = False
        End Try
    End Sub

    <Fact>
    Public Sub LoadProfileEditorStartsItForTheModelsThatOfferIt()
        Main.LoadPEStartUp = True
        Try
            ' The DMA models have no profile editor; the HP and SDS models start it from beside the program.
            Assert.Empty(ExitAndEditorsTests.MessagesShown(Sub()
                                                               DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
                                                               DatabaseDTests.EndMain()
                                                           End Sub))
            Assert.Equal({"The Profile Editor was not found: " & Path.Combine(Application.StartupPath, "ProfileEditor.exe")},
                         ExitAndEditorsTests.MessagesShown(Sub() DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)))
        Finally
            DatabaseDTests.EndMain()
            Main.LoadPEStartUp = False
        End Try
    End Sub

    <Fact>
    Public Sub UpdateScannerClockSetsItWithTheFirstPollAndOnceADay()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD536HP", Port)
        Main.URLDataUDPScannerPort = Port
        Main.UpdateScannerClock = True
        Try
            DatabaseDTests.StartMain("URL", Main.RadioType.BCD536HP)
            Poll(1500)
            Dim Clock() As String = AskStandIn(Port, "DTM").Split(","c)
            Assert.Equal(Today, New Date(CInt(Clock(2)), CInt(Clock(3)), CInt(Clock(4))))
            ' The next polls of the day leave the clock as it is.
            AskStandIn(Port, "DTM,0,2000,01,01,00,00,00")
            Poll(1000)
            Assert.Equal("DTM,0,2000,01,01,00,00,00", AskStandIn(Port, "DTM"))
        Finally
            DatabaseDTests.EndMain()
            Main.UpdateScannerClock = False
            StandIn.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub CurrentChannelFileFollowsTheChannelsHeard()
        Main.WriteChannelInfo = True
        Try
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
            Dim FileName As String = Main.ProgramDataFilesPath & "Current Channel.txt"
            Dim Receive = Sub(Glg As String)
                              Main.fMain.rxReturnPoll = Glg & vbCr
                              Main.fMain.ProcessRXData()
                          End Sub
            Receive("GLG,0154.4300,FM,0,0,County,Dispatch,Fire Main,1,0,1,1,")
            Assert.Equal({"System: County", "Group: Dispatch", "Channel: Fire Main", "Frequency / TGID: 0154.4300"}, File.ReadAllLines(FileName))
            ' A closed squelch keeps the last channel; the next channel heard replaces it.
            Receive("GLG,,,,,,,,,,,,")
            Assert.Contains("Channel: Fire Main", File.ReadAllLines(FileName))
            Receive("GLG,0460.1250,FM,0,0,City,Police,Patrol,1,0,1,2,")
            Assert.Equal("Channel: Patrol", File.ReadAllLines(FileName)(2))
        Finally
            DatabaseDTests.EndMain()
            Main.WriteChannelInfo = False
        End Try
    End Sub

    <Fact>
    Public Sub ScannerDataFileKeepsEachPollInTheChosenForm()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD536HP", Port)
        Main.URLDataUDPScannerPort = Port
        Try
            DatabaseDTests.StartMain("URL", Main.RadioType.BCD536HP)
            Dim FileName As String = Main.ProgramDataFilesPath & "Scanner Data.txt"
            Dim Written = Function(Form As Integer) As String
                              Main.WriteScannerDataToFile = Form
                              Poll(600)
                              Main.WriteScannerDataToFile = 0
                              Poll(200)
                              Dim Text As String = File.ReadAllText(FileName)
                              File.Delete(FileName)
                              Return Text
                          End Function
            ' All Data: each reply after a START line, as the test replay reads it.
            Dim All As String = Written(1)
            Assert.StartsWith("START" & vbCrLf & "MDL,BCD536HP" & vbCrLf & "STS,", All)
            Assert.Contains("<ScannerInfo", All)
            Dim Ascii As String = Written(2)
            Assert.StartsWith("START" & vbCrLf & "MDL,BCD536HP<13>" & vbCrLf, Ascii)
            Dim Glg() As String = Written(3).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.NotEmpty(Glg)
            Assert.All(Glg, Sub(Line) Assert.StartsWith("GLG,", Line))
        Finally
            DatabaseDTests.EndMain()
            Main.WriteScannerDataToFile = 0
            StandIn.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub BypassFrequencyCheckLetsTheControlBoxTuneOutOfRange()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Try
            ' A click on the control box opens it in full.
            Dim Box As ScannerControl = Main.ScannerControl1
            Box.FullStyle = True
            Dim Frequency As ComboBox = CType(Box.Controls.Find("ComboBoxBC1", True)(0), ComboBox)
            Dim Tune As Button = CType(Box.Controls.Find("ButtonBC1", True)(0), Button)
            Frequency.Text = "1500"
            AudioServerTests.AnsweringMessages(Sub() Tune.PerformClick())
            Assert.Empty(Frequency.Items)
            Main.BypassFrequencyCheck = True
            Frequency.Text = "1500"
            Tune.PerformClick()
            Assert.Equal("1500.0000", Frequency.Items(0))
            ' Text that is no number is no frequency, bypass or not.
            Assert.False(General.ValidateFrequency("ABC"))
        Finally
            DatabaseDTests.EndMain()
            Main.BypassFrequencyCheck = False
        End Try
    End Sub

    <Fact>
    Public Sub BypassScannerTypeCheckTakesTheProgramsModelForATransfer()
        DatabaseDTests.StartMain("NONE")
        Main.DBFile_D = String.Empty
        CType(Main.fMain.Controls.Find("MenuStrip1", True)(0), MenuStrip).Items.Find("FavoritesEditorToolStripMenuItem", True)(0).PerformClick()
        Dim Editor As DynamicDatabase_D = Main.DynDB_D
        Try
            Main.DLULOptions_D = 1 Or 1024
            Using Dialog As New frmDLUL_D With {.Tag = 1}
                GetType(DynamicDatabase_D).GetField("frmDLUL", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Editor, Dialog)
                Dialog.Show()
                Application.DoEvents()
                ' No scanner answers MDL with a model it knows.
                Assert.Throws(Of ArgumentException)(Sub() Editor.DownLoadUpload())
                Main.BypassScannerCheck = True
                Editor.DownLoadUpload()
                Assert.Equal(0, Main.OperationMode)
                Dialog.Close()
            End Using
        Finally
            Editor.Dispose()
            DatabaseDTests.EndMain()
            Main.BypassScannerCheck = False
        End Try
    End Sub

    <Theory>
    <InlineData(1, "0")>
    <InlineData(3, "2")>
    Public Sub ChangeCCOutputOnExitSetsTheScannersOutput(Choice As Integer, Output As String)
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD996XT", Port)
        Main.ChangeCCExit = Choice
        Try
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
            DatabaseATests.OpenLink(Port)
            Main.fMain.Close()
            Assert.Equal(Output, AskStandIn(Port, "SCN").Split(","c)(3))
            Assert.False(Main.CCHExtendendData)
        Finally
            Main.ChangeCCExit = 0
            DatabaseDTests.EndMain()
            StandIn.Kill()
        End Try
    End Sub

End Class
