Imports System.Drawing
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

    <Fact>
    Public Sub EachKnobOfTheBcd536HpPanelIsCaptionedWithTheSettingItSends()
        Dim f As FrmMain = NewParser(Main.RadioType.BCD536HP, 3)
        Main.ProgramFinishedLoading = True
        Using Host As New Form With {.Size = New Size(1100, 560)}, Panel As New FrontPanel_HP
            Host.Controls.Add(Panel)
            Host.Show()
            Application.DoEvents()
            Main.VirtualScanner1.FrontPanel_HP1 = Panel
            Using Shot As New Bitmap(Panel.Width, Panel.Height)
                Panel.BareFrontPanel_HP1.DrawToBitmap(Shot, New Rectangle(Point.Empty, Shot.Size))
                ' The caption is drawn in white just under its knob: "SQ" is narrower than "VOL".
                Dim CaptionWidth = Function(Knob As Control) Enumerable.Range(Knob.Left, Knob.Width).Count(
                    Function(x) Enumerable.Range(Knob.Bottom + 2, 16).Any(Function(y) Shot.GetPixel(x, y).R > 200))
                Dim Sends = Function(Knob As Control) As String
                                Main.KeyPressedFlag = String.Empty
                                Main.VirtualScanner1.KnobValueChanged(Knob.Name)
                                Return Main.KeyPressedFlag.Split(","c)(0)
                            End Function
                Dim Knobs() As Control = {Panel.ScannerKnob1, Panel.ScannerKnob2}
                Dim SQ As Control = Knobs.OrderBy(CaptionWidth).First, VOL As Control = Knobs.OrderBy(CaptionWidth).Last
                Assert.True(CaptionWidth(SQ) > 0 AndAlso CaptionWidth(SQ) < CaptionWidth(VOL))
                Assert.Equal("SQL", Sends(SQ))
                Assert.Equal("VOL", Sends(VOL))
            End Using
        End Using
        Main.ProgramFinishedLoading = False
        f.Dispose()
    End Sub

    <Fact>
    Public Sub AnSdsScreenIsDrawnFromItsTextAttributePairsWithTheMarkedPositionsInverse()
        Dim f As FrmMain = NewParser(Main.RadioType.SDS200, 4)
        Try
            Dim Blank As String = New String(" "c, 24)
            f.rxReturnPoll = "STS,000000," & String.Join(",", {" -- M E N U --".PadRight(24), Blank, "SYSTEM DATA".PadRight(24), New String("*"c, 24),
                "", Blank, "", Blank, "", Blank, "", Blank}) & ",0,0,0,0,0,0,BLUE,3" & vbCr
            f.ProcessRXData()
            Dim Screen As Display = Main.VirtualScanner1.Display1
            Using Shot As New Bitmap(Screen.Width, Screen.Height)
                Screen.DrawToBitmap(Shot, New Rectangle(Point.Empty, Shot.Size))
                Dim Back As Integer = Shot.GetPixel(Shot.Width \ 2, Shot.Height - 8).ToArgb
                Dim Ink = Function(y As Integer) Enumerable.Range(4, 60).Count(Function(x) Shot.GetPixel(x, y).ToArgb <> Back)
                ' The second line's marked positions are filled a whole line high (plain text
                ' leaves most of each row empty); the first line above them is drawn plain.
                Dim Run As Integer, Longest As Integer, BandEnd As Integer
                For y As Integer = 3 To Shot.Height - 4
                    Run = If(Ink(y) >= 30, Run + 1, 0)
                    If Run > Longest Then Longest = Run : BandEnd = y
                Next
                Assert.True(Longest >= 12)
                Assert.Contains(Enumerable.Range(3, BandEnd - Longest - 3), Function(y) Ink(y) > 0)
            End Using
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub NumberTagTuneOnAFavouritesScannerSendsTheListSystemAndChannelTags()
        NewParser(Main.RadioType.SDS200, 4)
        Main.NumberTagsList.Clear()
        Main.KeyPressedFlag = String.Empty
        Using Box As New ScannerControl
            Box.Show()
            Application.DoEvents()
            Dim FavouritesShown As Boolean
            Dim Picker As New Timer With {.Interval = 200}
            AddHandler Picker.Tick, Sub()
                                        Dim Dialog As FrmNumberTag_BC = Application.OpenForms.OfType(Of FrmNumberTag_BC).FirstOrDefault
                                        If Dialog Is Nothing OrElse Not Dialog.Visible Then Exit Sub
                                        Picker.Stop()
                                        Dim Combo = Function(Name As String) CType(Dialog.Controls.Find(Name, True)(0), ComboBox)
                                        FavouritesShown = Combo("ComboBox1").Visible
                                        Combo("ComboBox1").SelectedItem = "1"
                                        Combo("ComboBox2").SelectedItem = "2"
                                        Combo("ComboBox3").SelectedItem = "4"
                                        CType(Dialog.Controls.Find("Button2", True)(0), Button).PerformClick()
                                    End Sub
            Picker.Start()
            CType(Box.Controls.Find("ButtonBC3", True)(0), Button).PerformClick()
            Assert.True(FavouritesShown)
            Assert.Equal("JNT,1,2,4" & vbCr, Main.KeyPressedFlag)
            Assert.Equal("Favorites = 1, System = 2, Channel = 4", Main.NumberTagsList(0))
        End Using
        Main.fMain.Dispose()
    End Sub

    <Fact>
    Public Sub ControlChannelLinesGoToTheCChOutputTabWhileItIsOn()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Main._RadioType = Main.RadioType.BCD996XT
        Main.CChLogFolder = Folder
        ' Class 2 scanners are reached over a serial port: the program closes the URL port for them.
        StartProgram(FreeUdpPort())
        Try
            Dim Tabs As TabControl = CType(Main.fMain.Controls.Find("TabControl1", True)(0), TabControl)
            Tabs.SelectedTab = Tabs.TabPages.Cast(Of TabPage).First(Function(p) p.Name = "TabPage21")
            Dim Tab As DynamicCCHOutput = Main.DynCCH
            Dim Check = Sub(Name As String) CType(Tab.Controls.Find(Name, True)(0), CheckBox).Checked = True
            Check("CheckBox2")
            Check("CheckBox3")
            Main.CCDeleteRows = 2
            Dim Receive = Sub(Lines As String)
                              Main.fMain.rxReturnPoll = "STS,011,SCAN            ,                ,Metro Trunk     ,                ,,,0,0,0,0,0,0,BLUE,3" & vbCr & "GLG,,,,,,,,,,,," & vbCr & Lines
                              Main.fMain.ProcessRXData()
                          End Sub
            Dim Start As Button = CType(Tab.Controls.Find("Button3", True)(0), Button)
            Receive("MOT,15C,0,D110" & vbCr)
            Assert.Empty(Tab.al)

            Start.PerformClick()
            Assert.True(Tab.IsOn)
            Receive("MOT,15C,0,D111" & vbCr & "EDW,0,3B,238333" & vbCr & "P25,4F,1A2B,Group Call" & vbCr)
            ' Grid Max. Rows keeps the newest rows.
            Assert.Equal({"EDW 0,3B,238333", "P25 4F,1A2B,Group Call"}, Tab.al.Cast(Of CCRow).Select(Function(r) r.Column2 & " " & r.Column3))
            Dim Logged() As String = File.ReadAllLines(Path.Combine(Folder, "C-CH Output Log.txt"))
            Assert.Equal(3, Logged.Length)
            Assert.EndsWith(vbTab & "MOT" & vbTab & "15C,0,D111", Logged(0))

            Start.PerformClick()
            Receive("MOT,15C,0,D112" & vbCr)
            Assert.Equal(2, Tab.al.Count)
        Finally
            StopProgram()
            Main.CCDeleteRows = 5000
            Main.CChLogToBox = False
            Main.CCHLogToFile = False
        End Try
    End Sub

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
    Public Sub AKeyOfTheClassOneKeypadStillHasItsFaceToPaintOnOnceItsOutlineClipsIt()
        ' A paint sets the key's Region to its outline, and every later paint is clipped to it.
        Using Key As New Button_Type_1 With {.Style = 1, .Text = "SCAN", .Size = New Size(57, 20)}, Picture As New Bitmap(57, 20)
            Key.CreateControl()
            Key.DrawToBitmap(Picture, Key.ClientRectangle)
            Using Face As New Region(Key.ClientRectangle), G As Graphics = Graphics.FromImage(Picture)
                Face.Intersect(Key.Region)
                Assert.True(Face.IsVisible(28, 10, G))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AKeyOfTheVirtualScannerReachesTheScannerAndTheDisplayFollows()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD536HP", Port)
        Try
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
    Public Sub TheThreeKeyOfTheUbc126AtPanelIsNotDrawnAsTheNineKey()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("UBC126AT", Port)
        Try
            StartProgram(Port)
            Try
                Assert.Equal(Main.RadioType.UBC126AT, Main._RadioType)
                Dim Panel As FrontPanel_DMA = Main.VirtualScanner1.FrontPanel_DMA1
                Application.DoEvents()
                ' Keys 14, 15 and 16 are the 3, 6 and 9 column; the 3 also carries "Wx".
                Assert.Equal(48, Panel.ScannerButton14.ButtonSpecialText)
                Dim Picture = Function(Key As Control) As Bitmap
                                  Dim Shot As New Bitmap(Key.Width, Key.Height)
                                  Key.DrawToBitmap(Shot, New Rectangle(Point.Empty, Shot.Size))
                                  Return Shot
                              End Function
                Using Three As Bitmap = Picture(Panel.ScannerButton14), Nine As Bitmap = Picture(Panel.ScannerButton16)
                    Assert.True(Enumerable.Range(0, Three.Width).Any(Function(x) Enumerable.Range(0, Three.Height).Any(
                        Function(y) Three.GetPixel(x, y) <> Nine.GetPixel(x, y))), "keys 14 and 16 are drawn alike")
                End Using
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
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD536HP", Port)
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
                ' The client has gone: the Remote tab drops it, so closing asks nothing.
                Assert.True(WaitFor(Function() CType(Main.fMain.Controls.Find("ListBox1", True)(0), ListBox).Items.Count = 0, 3000))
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
