Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' Importing into the editors: from the RadioReference service (through its stand-in on
''' loopback) and from the clipboard; find and replace in the HPDB files; the CSV export.
''' </summary>
<Collection("Main")>
Public Class ImportTests
    Implements IDisposable

    Private Shared Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Starts the program for Model behind its trial splash, as the user does by pressing OK.
    ''' </summary>
    Friend Shared Sub StartProgram(Model As Main.RadioType)
        Main.ProgramDataFilesPath = NewFolder()
        Main.fMain = Nothing
        Main.VirtualScanner1 = Nothing
        Main._RadioType = Model
        Main.CommPort = "NONE"
        Dim Closer As New Timer With {.Interval = 300}
        AddHandler Closer.Tick, Sub()
                                    For Each Splash As FrmSplash In Application.OpenForms.OfType(Of FrmSplash).ToList
                                        Closer.Stop()
                                        CType(Splash.Controls.Find("Button2", True)(0), Button).PerformClick()
                                    Next
                                End Sub
        Closer.Start()
        Assert.True(Main.Start())
        Main.fMain.Show()
        Application.DoEvents()
    End Sub

    Private Shared Function Find(Of T As Control)(Parent As Control, Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Picks the item whose text is Text, as the user does from the open list.</summary>
    Private Shared Sub Pick(Box As ComboBox, Text As String)
        GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, {EventArgs.Empty})
        Box.SelectedIndex = Box.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString = Text)
        Assert.True(Box.SelectedIndex > -1, Text & " is not offered")
        GetType(ComboBox).GetMethod("OnDropDownClosed", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, {EventArgs.Empty})
    End Sub

    Private Shared Texts As List(Of String)
    Private Shared Answerer As Timer

    ''' <summary>
    ''' Answers each message box the program shows with its first button, as the user does, and
    ''' keeps the texts it showed.
    ''' </summary>
    Private Shared Function AnswerMessages() As List(Of String)
        Texts = New List(Of String)
        If Answerer Is Nothing Then
            Answerer = New Timer With {.Interval = 200}
            AddHandler Answerer.Tick, Sub()
                                          For Each Box As MyMessageBoxForm In Application.OpenForms.OfType(Of MyMessageBoxForm).ToList
                                              Texts.Add(Box.Controls.OfType(Of Label).First.Text)
                                              Box.DialogResult = DialogResult.OK
                                          Next
                                      End Sub
            Answerer.Start()
        End If
        Return Texts
    End Function

    ''' <summary>A test's answerer stops with it, so that later tests answer their own messages.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Answerer IsNot Nothing Then Answerer.Dispose()
        Answerer = Nothing
    End Sub

    Private Shared Sub Raise(Target As Control, EventName As String, Args As EventArgs)
        GetType(Control).GetMethod("On" & EventName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ''' <summary>The checkout's root, found from the test's own folder.</summary>
    Private Shared Function RepositoryRoot() As String
        Dim Folder As New DirectoryInfo(Path.GetDirectoryName(GetType(ImportTests).Assembly.Location))
        Do Until Folder Is Nothing OrElse Directory.Exists(Path.Combine(Folder.FullName, "stubs", "radioreference"))
            Folder = Folder.Parent
        Loop
        Return Folder.FullName
    End Function

    ''' <summary>
    ''' Starts the RadioReference stand-in on a free loopback port and points the program's
    ''' service URL setting at it.
    ''' </summary>
    Friend Shared Function StartRadioReference() As Process
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        Dim Python As String = If(File.Exists("/usr/bin/python3"), "/usr/bin/python3", "python3")
        Dim Script As String = Path.Combine(RepositoryRoot(), "stubs", "radioreference", "rr_soap_standin.py")
        Dim Server As Process = Process.Start(New ProcessStartInfo(Python, """" & Script & """ --address 127.0.0.1 --port " & Port) With {.UseShellExecute = False})
        Dim Waited As Stopwatch = Stopwatch.StartNew
        Do
            Try
                Using Client As New TcpClient
                    Client.Connect(IPAddress.Loopback, Port)
                    Exit Do
                End Using
            Catch ex As SocketException
                If Waited.ElapsedMilliseconds > 30000 Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
        Dim Settings As System.Configuration.ApplicationSettingsBase = CType(GetType(FrmMain).Assembly.GetType("My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        Settings("ProScan_com_radioreference_api_RRWsdl") = "http://127.0.0.1:" & Port & "/soap2/index.php"
        Return Server
    End Function

    ''' <summary>Stops the RadioReference stand-in once it has given Answers more answers.</summary>
    Private Class ServiceStopper
        Implements IWebRequestCreate
        Public Server As Process, Answers As Integer

        Public Function Create(Address As Uri) As WebRequest Implements IWebRequestCreate.Create
            If Answers = 0 Then Server.Kill() : Server.WaitForExit()
            Answers -= 1
            Return WebRequest.CreateDefault(Address)
        End Function
    End Class

    <Fact>
    Public Sub RadioReferenceSystemImportsIntoTheChannelTable()
        Dim Server As Process = StartRadioReference()
        Try
            StartProgram(Main.RadioType.BC785D)
            Main.gsDBFile = Path.Combine(Main.ProgramDataFilesPath, "Database.xml")
            Main.DynDB_A.CreateDBFile()
            Main.RRUsername = "demo"
            Main.RRPassword = "demo123"
            Main.RRCountry = String.Empty
            Main.FrmImportRR1 = New FrmImportRR_A_B_C_D
            Dim Import As FrmImportRR_A_B_C_D = Main.FrmImportRR1
            Import.Show(Main.fMain)
            Application.DoEvents()

            Import.Button1.PerformClick()
            Assert.StartsWith("Expires", Import.Label4004.Text)
            Pick(Import.ComboBox111, "United States")
            Pick(Import.ComboBox121, "Ohio")
            Pick(Import.ComboBox131, "Ohio State Highway Patrol")
            Import.Button132.PerformClick()

            Dim Tree As TreeView = Import.TreeView1
            Assert.NotEmpty(Tree.Nodes)
            ' The user ticks the system; a tick by mouse also ticks everything under it.
            Dim TickAll As Action(Of TreeNode) = Sub(n)
                                                    n.Checked = True
                                                    For Each Child As TreeNode In n.Nodes : TickAll(Child) : Next
                                                End Sub
            TickAll(Tree.Nodes(0))
            Import.Button512.PerformClick()

            Dim Rows As Data.DataRowCollection = Main.GDVChannels_A.Table.Rows
            Dim Imported As Data.DataRow = Rows.Cast(Of Data.DataRow).First(Function(r) Not IsDBNull(r("Frequency")) AndAlso CDec(r("Frequency")) = 154.905D)
            Assert.Equal(1, CInt(Imported("Channel")))
            Assert.Equal("OSP Disp", Imported("Text Tag").ToString)
            ' A channel line without the encryption field imports unlocked.
            Main.DynDB_A.Import(3, Nothing, New List(Of String) From {"CIN,OSP Disp,District Dispatch,154.905,CSQ,KSB471,FM,Base Mobile"}, 2, 100, 1, 1, 100)
            Assert.False(CBool(Rows(1)("LO")))
            Import.Close()
        Finally
            If Main.fMain IsNot Nothing Then DatabaseDTests.EndMain()
            Server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub RadioReferenceTrunkSystemInTheDMAEditorIsComparedWithTheService()
        Dim Server As Process = StartRadioReference()
        Try
            StartProgram(Main.RadioType.BCD996XT)
            Dim Tabs As TabControl = Find(Of TabControl)(Main.fMain, "TabControl1")
            Tabs.SelectedTab = Tabs.TabPages.Cast(Of TabPage).First(Function(p) p.Name = "TabPage11")
            Dim Editor As DynamicDatabase_B = Tabs.SelectedTab.Controls.OfType(Of DynamicDatabase_B).First
            Main.gsDBFile = Path.Combine(Main.ProgramDataFilesPath, "DMA.xml")
            Editor.CreateDBFile()
            Main.RRUsername = "demo"
            Main.RRPassword = "demo123"
            Main.RRCountry = String.Empty
            ' Database > Import > RadioReference Web.
            CType(GetType(FrmMain).GetProperty("ImportRRToolStripMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.fMain), ToolStripMenuItem).PerformClick()
            Dim Import As FrmImportRR_A_B_C_D = Main.FrmImportRR1
            Import.Button1.PerformClick()
            ' The trunked system by its sid, on the page that holds the box.
            Dim Page As Control = Import.Button6001
            Do Until TypeOf Page Is TabPage : Page = Page.Parent : Loop
            CType(Page.Parent, TabControl).SelectedTab = CType(Page, TabPage)
            Import.RadioButton6002.Checked = True
            Import.TextBox6001.Text = "4005"
            Import.Button6001.PerformClick()
            Import.TreeView1.Nodes(0).Checked = True
            For Each Site As TreeNode In Import.TreeView1.Nodes(0).Nodes
                Site.Checked = True
            Next
            Import.Button512.PerformClick()
            Import.Close()

            Dim System As TreeNode = Editor.TreeView101.Nodes(0)
            Assert.Equal("Statewide Public", System.Text)
            Dim Changes As Button = Find(Of Button)(Editor, "Button117")
            Editor.TreeView101.SelectedNode = System.Nodes(0)
            Assert.True(Changes.Visible)
            Changes.PerformClick()
            Dim Frm As FrmRRDBChanges_B_C = Main.FrmRRDBChanges1
            Find(Of Button)(Frm, "Button3").PerformClick()
            ' The talk group categories the database lacks are offered for adding.
            Dim Combined As TreeView = Find(Of TreeView)(Frm, "TreeViewCombined")
            Dim Missing As List(Of String) = Combined.Nodes(0).Nodes.Cast(Of DropDownTreeNode).Where(Function(n) n.Type = DropDownTreeNode.NodeType.MissingPS).Select(Function(n) n.Text).ToList
            Assert.Equal({"Franklin County", "Highway Patrol"}, Missing.OrderBy(Function(n) n).ToArray)

            ' The service stops answering once the system's details have come: Get RR Data says
            ' so and compares nothing.
            WebRequest.RegisterPrefix("http://127.0.0.1:" & Server.StartInfo.Arguments.Split(" "c).Last & "/", New ServiceStopper With {.Server = Server, .Answers = 1})
            Dim Texts As List(Of String) = AnswerMessages()
            Find(Of Button)(Frm, "Button3").PerformClick()
            Assert.NotEmpty(Texts)
            Assert.Empty(Combined.Nodes)
            Frm.Close()
        Finally
            If Main.fMain IsNot Nothing Then DatabaseDTests.EndMain()
            If Not Server.HasExited Then Server.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' In the RadioReference import window, as the stand-in's user: fetches Ohio's Franklin
    ''' County Fire system, ticks all of it and imports it.
    ''' </summary>
    Friend Shared Sub ImportCountySystem(Import As FrmImportRR_A_B_C_D)
        Import.Button1.PerformClick()
        Pick(Import.ComboBox111, "United States")
        Pick(Import.ComboBox121, "Ohio")
        Pick(Import.ComboBox151, "Franklin")
        Pick(Import.ComboBox161, "Franklin County Fire")
        Import.Button162.PerformClick()
        Import.Button3.PerformClick()
        Import.Button512.PerformClick()
    End Sub

    ''' <summary>
    ''' Starts the DMA scanner's program with a new database and opens Database > Import >
    ''' RadioReference Web for its editor.
    ''' </summary>
    Private Shared Function OpenRadioReferenceImportForDMAEditor() As DynamicDatabase_B
        StartProgram(Main.RadioType.BCD996XT)
        Dim Tabs As TabControl = Find(Of TabControl)(Main.fMain, "TabControl1")
        Dim Editor As DynamicDatabase_B = Tabs.TabPages.Cast(Of TabPage).First(Function(p) p.Name = "TabPage11").Controls.OfType(Of DynamicDatabase_B).First
        Main.gsDBFile = Path.Combine(Main.ProgramDataFilesPath, "DMA.xml")
        Editor.CreateDBFile()
        Main.RRUsername = "demo"
        Main.RRPassword = "demo123"
        Main.RRCountry = String.Empty
        CType(GetType(FrmMain).GetProperty("ImportRRToolStripMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.fMain), ToolStripMenuItem).PerformClick()
        Return Editor
    End Function

    ''' <summary>
    ''' Starts the DMA scanner's program with a new database and imports the county system into
    ''' its editor from Database > Import > RadioReference Web.
    ''' </summary>
    Private Shared Function ImportCountySystemIntoDMAEditor() As DynamicDatabase_B
        Dim Editor As DynamicDatabase_B = OpenRadioReferenceImportForDMAEditor()
        ImportCountySystem(Main.FrmImportRR1)
        Main.FrmImportRR1.Close()
        Return Editor
    End Function

    <Fact>
    Public Sub RadioReferenceCountySystemTakesTheDMAEditorsRecordLayout()
        Dim Server As Process = StartRadioReference()
        Try
            Dim System As TreeNode = ImportCountySystemIntoDMAEditor().TreeView101.Nodes(0)
            Dim Fields = Function(n As TreeNode) n.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)(0).Split(","c)
            ' Name, type, no quick key, hold 0, delay 2; the RadioReference indexes on a line of their own.
            Assert.Equal({"SIN", "", "CNV", "Franklin County", ".", "0", "0", "2"}, Fields(System).Take(8).ToArray)
            Assert.StartsWith("RDB,TimeImported=", System.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)(1))
            Dim Group As TreeNode = System.Nodes(0)
            Assert.Equal({"GIN", "", "C", "Dispatch", "."}, Fields(Group).Take(5).ToArray)
            ' 154.43 MHz, NFM (RadioReference's FMN), tone code 93 (167.9 Hz) with the analog audio type.
            Dim Channel() As String = Fields(Group.Nodes(0))
            Assert.Equal({"FC Fire Disp", "01544300", "NFM", "93"}, Channel.Skip(2).Take(4).ToArray)
            Assert.Equal("1", Channel(17))
            DatabaseDTests.EndMain()
        Finally
            Server.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' After the user changed an imported channel's tone and another's modulation and deleted a
    ''' third, RRDB Changes offers each difference, the tones under their own labels, and Execute
    ''' All brings the editor back to the service's records.
    ''' </summary>
    <Fact>
    Public Sub RRDBChangesExecuteAllChangesTheDMAEditor()
        Dim Server As Process = StartRadioReference()
        Try
            Dim Editor As DynamicDatabase_B = ImportCountySystemIntoDMAEditor()
            Dim Group As TreeNode = Editor.TreeView101.Nodes(0).Nodes(0)
            Group.Nodes(0).Tag = DynamicDatabase_B.SetField(Group.Nodes(0).Tag.ToString, 5, "89")
            Group.Nodes(1).Tag = DynamicDatabase_B.SetField(Group.Nodes(1).Tag.ToString, 4, "FM")
            Editor.TreeView101.Nodes(0).Nodes(1).Nodes(0).Remove()
            Editor.TreeView101.SelectedNode = Group
            Find(Of Button)(Editor, "Button117").PerformClick()
            Dim Frm As FrmRRDBChanges_B_C = Main.FrmRRDBChanges1
            Find(Of Button)(Frm, "Button3").PerformClick()
            Dim Marks As List(Of String) = Frm.TreeViewCombined.Nodes(0).Nodes.Cast(Of TreeNode).SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)).Select(Function(n) n.ImageKey.Split({vbCrLf}, StringSplitOptions.None)(0)).ToList
            Assert.Contains("ADD-Freq: 154.4300 CTCSS 167.9 Hz", Marks)
            Assert.Contains("DELETE-Freq: 154.4300 CTCSS 156.7 Hz", Marks)
            Assert.Contains("CHANGE-Channel: Fire MA - 154.2800", Marks)
            Assert.Contains("ADD-Freq: 153.8300 ", Marks)

            Find(Of Button)(Frm, "Button7").PerformClick()
            Dim Channels = Function(g As TreeNode) g.Nodes.Cast(Of TreeNode).Select(Function(n) String.Join(",", n.Tag.ToString.Split(","c).Skip(2).Take(4))).OrderBy(Function(c) c).ToArray
            Assert.Equal({"FC Fire Disp,01544300,NFM,93", "Fire MA,01542800,NFM,89"}, Channels(Group))
            Assert.Equal({"FG 1,01538300,NFM,0"}, Channels(Editor.TreeView101.Nodes(0).Nodes(1)))
            Assert.Equal("No Differences Found", Find(Of Label)(Frm, "Label3").Text)

            ' The service stops answering once the county has come: Get RR Data says so and
            ' compares nothing.
            WebRequest.RegisterPrefix("http://127.0.0.1:" & Server.StartInfo.Arguments.Split(" "c).Last & "/", New ServiceStopper With {.Server = Server, .Answers = 1})
            Dim Texts As List(Of String) = AnswerMessages()
            Find(Of Button)(Frm, "Button3").PerformClick()
            Assert.NotEmpty(Texts)
            Assert.Empty(Frm.TreeViewCombined.Nodes)
            Frm.Close()
            DatabaseDTests.EndMain()
        Finally
            If Not Server.HasExited Then Server.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' An agency's conventional system imported into the DMA editor is found again in the
    ''' service: its group is not offered for adding, and a changed channel is marked.
    ''' </summary>
    <Fact>
    Public Sub RRDBChangesFindsTheGroupsOfAnImportedAgency()
        Dim Server As Process = StartRadioReference()
        Try
            Dim Editor As DynamicDatabase_B = OpenRadioReferenceImportForDMAEditor()
            Dim Import As FrmImportRR_A_B_C_D = Main.FrmImportRR1
            Import.Button1.PerformClick()
            Pick(Import.ComboBox111, "United States")
            Pick(Import.ComboBox121, "Ohio")
            Pick(Import.ComboBox131, "Ohio State Highway Patrol")
            Import.Button132.PerformClick()
            Import.Button3.PerformClick()
            Import.Button512.PerformClick()
            Import.Close()

            Dim Group As TreeNode = Editor.TreeView101.Nodes(0).Nodes(0)
            Group.Nodes(0).Tag = DynamicDatabase_B.SetField(Group.Nodes(0).Tag.ToString, 4, "AM")
            Editor.TreeView101.SelectedNode = Group
            Find(Of Button)(Editor, "Button117").PerformClick()
            Dim Frm As FrmRRDBChanges_B_C = Main.FrmRRDBChanges1
            Find(Of Button)(Frm, "Button3").PerformClick()
            Dim Groups As List(Of TreeNode) = Frm.TreeViewCombined.Nodes(0).Nodes.Cast(Of TreeNode).ToList
            Assert.DoesNotContain(Groups, Function(g) g.ImageKey.StartsWith("ADD"))
            Assert.Contains(Groups.SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)), Function(n) n.ImageKey.StartsWith("CHANGE-Channel: OSP Disp - 154.9050"))
            Frm.Close()
            DatabaseDTests.EndMain()
        Finally
            Server.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' The favorites editor's RadioReference import into the list chosen in the favorites list
    ''' dialog: the system comes in as favorites records under that list.
    ''' </summary>
    <Fact>
    Public Sub RadioReferenceSystemImportsIntoTheChosenFavoritesList()
        Dim Server As Process = StartRadioReference()
        Dim Chooser As New Timer With {.Interval = 200}
        AddHandler Chooser.Tick, Sub()
                                     For Each Dialog As FrmSelectFavoriteList_C In Application.OpenForms.OfType(Of FrmSelectFavoriteList_C).ToList
                                         Find(Of ListBox)(Dialog, "ListBox1").SelectedIndex = 1
                                         Dialog.Button3.PerformClick()
                                     Next
                                 End Sub
        Try
            StartProgram(Main.RadioType.BCD536HP)
            Main.DBFile_C = Path.Combine(Main.ProgramDataFilesPath, "f_000001.hpd")
            File.WriteAllLines(Main.DBFile_C, {"F-List" & vbTab & "First", "F-List" & vbTab & "Second"})
            Main.RRUsername = "demo"
            Main.RRPassword = "demo123"
            Main.RRCountry = String.Empty
            CType(GetType(FrmMain).GetProperty("FavoritesEditorToolStripMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.fMain), ToolStripMenuItem).PerformClick()
            Dim Editor As DynamicDatabase_C = Main.DynDB_C
            CType(GetType(DynamicDatabase_C).GetProperty("ImportRRMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Editor), ToolStripMenuItem).PerformClick()
            Chooser.Start()
            ImportCountySystem(Main.FrmImportRR1)
            Main.FrmImportRR1.Close()

            Dim Lists As TreeNodeCollection = Find(Of TreeView)(Editor, "TreeView101").Nodes
            Assert.Equal(2, Lists.Count)
            Dim System As TreeNode = Lists(1).Nodes.Cast(Of TreeNode).Single
            Assert.Equal({"Conventional", "Franklin County Fire"}, {System.Tag.ToString.Split(vbTab(0))(0), System.Text})
            Dim Channel() As String = System.Nodes(0).Nodes(0).Tag.ToString.Split(vbTab(0))
            Assert.Equal({"C-Freq", "FC Fire Disp", "154430000", "NFM", "TONE=C167.9"}, {Channel(0), Channel(3), Channel(5), Channel(6), Channel(7)})
            Editor.Dispose()
            DatabaseDTests.EndMain()
        Finally
            Chooser.Dispose()
            Server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ClipboardRowsImportIntoTheChannelTable()
        StartProgram(Main.RadioType.BC785D)
        Main.gsDBFile = Path.Combine(Main.ProgramDataFilesPath, "Database.xml")
        Main.DynDB_A.CreateDBFile()
        Dim Messages As List(Of String) = AnswerMessages()
        Clipboard.SetDataObject("Frequency" & vbTab & "Alpha Tag" & vbCrLf & "154.4300" & vbTab & "Fire Disp" & vbCrLf & "460.1250" & vbTab & "City PD" & vbCrLf, False)

        Using Import As New FrmImportClipboard_A_B_C_D
            ' The screen reads the clipboard as it opens.
            Import.Show(Main.fMain)
            Assert.Equal(3, Import.DataGridView18.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            ' The frequencies are found; the user names the other column.
            Assert.Equal("Frequency", Find(Of ComboBox)(Import, "ComboBox1").Text)
            Find(Of ComboBox)(Import, "ComboBox2").Text = "Chan. Name"
            Import.Button1.PerformClick()
            Import.TextBox3.Text = "5"
            Raise(Import.TextBox3, "KeyUp", New KeyEventArgs(Keys.D5))
            Import.Button7.PerformClick()
        End Using
        Dim Rows As Data.DataRowCollection = Main.GDVChannels_A.Table.Rows
        Assert.Equal(154.43D, CDec(Rows(4)("Frequency")))
        Assert.Equal("Fire Disp", Rows(4)("Text Tag").ToString)
        Assert.Equal(460.125D, CDec(Rows(5)("Frequency")))
        ' The heading row is no channel.
        Assert.Equal(0D, CDec(Rows(6)("Frequency")))
        DatabaseDTests.EndMain()
    End Sub

    ''' <summary>
    ''' A nationwide HPDB file with one conventional system, its group and two channels, in the
    ''' program's HPDB folder where the Modify HPDB screen starts.
    ''' </summary>
    Private Shared Function WriteHPDB() As String
        Dim Folder As String = Path.Combine(Main.ProgramDataFilesPath, "HPDB")
        Directory.CreateDirectory(Folder)
        File.WriteAllLines(Path.Combine(Folder, "hpdb.cfg"), {"StateInfo" & vbTab & "StateId=0" & vbTab & "CountryId=1" & vbTab & "Nationwide"})
        Dim Database As String = Path.Combine(Folder, "s_000000.hpd")
        File.WriteAllLines(Database, {
            "Conventional" & vbTab & "AgencyId=1" & vbTab & "StateId=0" & vbTab & "County" & vbTab & "Off",
            "C-Group" & vbTab & "CGroupId=10" & vbTab & "AgencyId=1" & vbTab & "Fire" & vbTab & "Off",
            "C-Freq" & vbTab & "CFreqId=100" & vbTab & "CGroupId=10" & vbTab & "Fire Dispatch" & vbTab & "Off" & vbTab & "154430000" & vbTab & "FM",
            "C-Freq" & vbTab & "CFreqId=101" & vbTab & "CGroupId=10" & vbTab & "EMS 1" & vbTab & "Off" & vbTab & "155340000" & vbTab & "FM"})
        Return Database
    End Function

    <Fact>
    Public Sub ModifyHPDBReplacesTheNamesFoundInTheDatabaseFile()
        StartProgram(Main.RadioType.SDS200)
        Dim Database As String = WriteHPDB()
        Dim Messages As List(Of String) = AnswerMessages()
        Using Modify As New FrmModifyHPDB
            Modify.Show(Main.fMain)
            Application.DoEvents()
            Assert.Equal("Nationwide", Modify.TreeView1.Nodes(0).Text)
            Dim Tabs As TabControl = Find(Of TabControl)(Modify, "TabControl1")
            Tabs.SelectedTab = Tabs.TabPages.Cast(Of TabPage).First(Function(p) p.Name = "TabPage4")
            Find(Of ComboBox)(Modify, "ComboBoxFR1").SelectedIndex = 0
            Modify.ComboBoxFR2.SelectedIndex = 0
            Modify.CheckBoxFR2.Checked = True
            Modify.TextBoxFR1.Text = "fire"
            Find(Of TextBox)(Modify, "TextBoxFR2").Text = "FD Dispatch"
            Modify.ButtonFR3.PerformClick()
            ' A field chosen from a list keeps the values chosen for it.
            Modify.ComboBoxFR2.Text = "Modulation"
            Modify.ComboBoxFR3.Text = "FM"
            Find(Of ComboBox)(Modify, "ComboBoxFR4").Text = "NFM"
            Modify.ButtonFR3.PerformClick()
        End Using
        Assert.Equal({"1 channels found", "2 channels found"}, Messages)
        Dim Lines() As String = File.ReadAllLines(Database)
        Assert.Equal("FD Dispatch", Lines(2).Split(ControlChars.Tab)(3))
        Assert.Equal("EMS 1", Lines(3).Split(ControlChars.Tab)(3))
        Assert.Equal({"NFM", "NFM"}, {Lines(2).Split(ControlChars.Tab)(6), Lines(3).Split(ControlChars.Tab)(6)})
        DatabaseDTests.EndMain()
    End Sub

    ''' <summary>
    ''' All Trunk Systems: ID Search goes into every ticked type's line, the avoid only to the
    ''' nationwide systems whose area takes in the chosen state; without the profile folder the
    ''' avoid is refused.
    ''' </summary>
    <Fact>
    Public Sub ModifyHPDBWritesTheSystemParametersAndAvoidsOnlyTheStatesNationwideSystems()
        StartProgram(Main.RadioType.SDS200)
        Dim Database As String = WriteHPDB()
        File.AppendAllLines(Database, {
            "Trunk" & vbTab & "TrunkId=7" & vbTab & "StateId=0" & vbTab & "Metro P25" & vbTab & "Off" & vbTab & vbTab & "P25Standard" & vbTab & "Off",
            "AreaState" & vbTab & "TrunkId=7" & vbTab & "StateId=0",
            "Trunk" & vbTab & "TrunkId=8" & vbTab & "StateId=0" & vbTab & "Far P25" & vbTab & "Off" & vbTab & vbTab & "P25Standard" & vbTab & "Off",
            "AreaState" & vbTab & "TrunkId=8" & vbTab & "StateId=5"})
        Main.SDSProfileLocation = Path.Combine(Main.ProgramDataFilesPath, "profile")
        Dim Messages As List(Of String) = AnswerMessages()
        Using Modify As New FrmModifyHPDB
            Modify.Show(Main.fMain)
            Find(Of ComboBox)(Modify, "ComboBoxSP1").SelectedIndex = 3
            Find(Of CheckBox)(Modify, "CheckBoxSP9").Checked = True
            Modify.CheckBoxSP1.Checked = True
            Find(Of ComboBox)(Modify, "ComboBoxSP2").SelectedIndex = 1
            Modify.CheckBoxSP2.Checked = True
            Find(Of ComboBox)(Modify, "ComboBoxSP3").SelectedIndex = 1
            Find(Of Button)(Modify, "ButtonSP1").PerformClick()
            Assert.StartsWith("Unable to set Avoids", Messages.Single)
            Assert.DoesNotContain("On", File.ReadAllText(Database))
            Directory.CreateDirectory(Main.SDSProfileLocation)
            Find(Of Button)(Modify, "ButtonSP1").PerformClick()
        End Using
        Dim Trunks = File.ReadAllLines(Database).Where(Function(l) l.StartsWith("Trunk")).Select(Function(l) l.Split(ControlChars.Tab)(7))
        Assert.Equal({"On", "On"}, Trunks)
        Assert.Equal({"Avoid" & vbTab & "StateId=0" & vbTab & "TrunkId=7"}, File.ReadAllLines(Path.Combine(Main.SDSProfileLocation, "avoid_000000.cfg")))
        DatabaseDTests.EndMain()
    End Sub

    <Fact>
    Public Sub SentinelExportImportsTheCheckedChannelsIntoTheDMAEditorAndAMissingFileIsReported()
        StartProgram(Main.RadioType.BCD996XT)
        Dim Tabs As TabControl = Find(Of TabControl)(Main.fMain, "TabControl1")
        Tabs.SelectedTab = Tabs.TabPages.Cast(Of TabPage).First(Function(p) p.Name = "TabPage11")
        Dim Editor As DynamicDatabase_B = Tabs.SelectedTab.Controls.OfType(Of DynamicDatabase_B).First
        Main.gsDBFile = Path.Combine(Main.ProgramDataFilesPath, "DMA.xml")
        Editor.CreateDBFile()
        Dim Messages As List(Of String) = AnswerMessages()
        Dim Export As String = Path.Combine(Main.ProgramDataFilesPath, "Sentinel.txt")
        Using Missing As New FrmImportTree_B(Export) With {.Tag = "4"}
            Missing.Show(Main.fMain)
            Assert.Empty(Missing.TreeView101.Nodes)
        End Using
        Assert.StartsWith("Error Retriving Data From:", Messages.Single)
        File.WriteAllLines(Export, {
            "Conventional" & vbTab & "AgencyId=1" & vbTab & "StateId=39" & vbTab & "Town Fire" & vbTab & "Off",
            "C-Group" & vbTab & "CGroupId=10" & vbTab & "AgencyId=1" & vbTab & "Dispatch" & vbTab & "Off",
            "C-Freq" & vbTab & "CFreqId=100" & vbTab & "CGroupId=10" & vbTab & "Fire Main" & vbTab & "Off" & vbTab & "154.4300" & vbTab & "FM",
            "C-Freq" & vbTab & "CFreqId=101" & vbTab & "CGroupId=10" & vbTab & "Fire Tac" & vbTab & "Off" & vbTab & "154.2800" & vbTab & "FM" & vbTab & "TONE=C100.0,L=On"})
        Using Import As New FrmImportTree_B(Export) With {.Tag = "4"}
            Import.Show(Main.fMain)
            ' The user ticks the second channel with its group and system.
            Dim System As TreeNode = Import.TreeView101.Nodes(0)
            System.Checked = True
            System.Nodes(0).Checked = True
            System.Nodes(0).Nodes(1).Checked = True
            Import.Button509.PerformClick()
        End Using
        Dim Imported As TreeNode = Editor.TreeView101.Nodes(0)
        Assert.Equal("Town Fire", Imported.Text)
        Assert.Equal("Dispatch", Imported.Nodes(0).Text)
        Dim Channel As TreeNode = Imported.Nodes(0).Nodes.Cast(Of TreeNode).Single
        Assert.Equal("Fire Tac", Channel.Text)
        Assert.Equal("01542800", Channel.Tag.ToString.Split(","c)(3))
        ' A locked tone keeps its code (100.0 Hz is 76) and sets the lockout.
        Assert.Equal({"76", "1"}, Channel.Tag.ToString.Split(","c).Skip(5).Take(2))
        DatabaseDTests.EndMain()
    End Sub

    <Fact>
    Public Sub ExportWritesTheChosenChannelsAsCsvAndRefusesAReversedRange()
        StartProgram(Main.RadioType.BC785D)
        Main.gsDBFile = Path.Combine(Main.ProgramDataFilesPath, "Database.xml")
        Main.DynDB_A.CreateDBFile()
        Dim Rows As Data.DataRowCollection = Main.GDVChannels_A.Table.Rows
        Rows(0)("Frequency") = 154.43D : Rows(0)("Text Tag") = "Fire Disp"
        Rows(1)("Frequency") = 460.125D : Rows(1)("Text Tag") = "City PD"
        Dim Messages As List(Of String) = AnswerMessages()
        Using Export As New FrmExportPrint_A
            Export.Show(Main.fMain)
            Find(Of CheckBox)(Export, "CheckBox1").Checked = False
            Find(Of CheckBox)(Export, "CheckBox2").Checked = True
            Find(Of CheckBox)(Export, "CheckBox3").Checked = False
            Export.TextBox1.Text = "2"
            Export.TextBox2.Text = "1"
            ' A reversed range is refused before any file is asked for.
            Find(Of Button)(Export, "Button3").PerformClick()
            Assert.Equal({"Ending Channel Must Be Greater Then Starting Channel"}, Messages)
            Export.TextBox1.Text = "1"
            Export.TextBox2.Text = "2"
            Dim Method As Func(Of String, Object) = Function(Name) GetType(FrmExportPrint_A).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Export, Nothing)
            Assert.True(CBool(Method("ValidataTextBoxes")))
            Dim Lines() As String = CStr(Method("ExportCSV")).Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal("Channels", Lines(0))
            Assert.StartsWith("Channel,Frequency,", Lines(1))
            Assert.StartsWith("""1"",""154.4300"",", Lines(2))
            Assert.Contains("""Fire Disp""", Lines(2))
            Assert.StartsWith("""2"",""460.1250"",", Lines(3))
            Assert.Equal(String.Empty, Lines(4))
        End Using
        DatabaseDTests.EndMain()
    End Sub

End Class
