Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' RRDB Changes on a favourites system, the RadioReference stamps of systems kept across a
''' transfer to the scanner and back (the DMA editor's upload and download, the favourites
''' editor's writes and reads), and the lists and options chosen in Select Favorites.
''' </summary>
<Collection("Main")>
Public Class RRDBTransferTests

    Private Shared Function Find(Of T As Control)(Parent As Control, Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Stamps a system as the RadioReference import does; returns the stamp line.</summary>
    Private Shared Function Stamp(Node As TreeNode) As String
        GetType(FrmMain).Assembly.GetType("RRDBChangesCommonRoutines").GetMethod("AppendRRNode").Invoke(Nothing, {Node, "RR=3,ctid=2052,cid=501"})
        Return Lines(Node).Last
    End Function

    Private Shared Function Lines(Node As TreeNode) As String()
        Return Node.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)
    End Function

    ''' <summary>
    ''' The county system imported into a favourites list beside a system added by hand: the
    ''' imported row's RRDB Changes opens the window on it, which finds the channel deleted since
    ''' and puts it back; the other row's cell is grayed.
    ''' </summary>
    <Fact>
    Public Sub ImportedFavoritesSystemOpensRRDBChangesAnotherIsGrayed()
        Dim Server As Process = ImportTests.StartRadioReference()
        Dim Chooser As New Timer With {.Interval = 200}
        AddHandler Chooser.Tick, Sub()
                                     For Each Dialog As FrmSelectFavoriteList_C In Application.OpenForms.OfType(Of FrmSelectFavoriteList_C).ToList
                                         Dialog.Button3.PerformClick()
                                     Next
                                 End Sub
        Chooser.Start()
        Try
            ImportTests.StartProgram(Main.RadioType.BCD536HP)
            Main.DBFile_C = Path.Combine(Main.ProgramDataFilesPath, "f_000001.hpd")
            File.WriteAllLines(Main.DBFile_C, {"F-List" & vbTab & "County"})
            Main.RRUsername = "demo"
            Main.RRPassword = "demo123"
            Main.RRCountry = String.Empty
            CType(GetType(FrmMain).GetProperty("FavoritesEditorToolStripMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.fMain), ToolStripMenuItem).PerformClick()
            Dim Editor As DynamicDatabase_C = Main.DynDB_C
            CType(GetType(DynamicDatabase_C).GetProperty("ImportRRMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Editor), ToolStripMenuItem).PerformClick()
            ImportTests.ImportCountySystem(Main.FrmImportRR1)
            Main.FrmImportRR1.Close()
            Dim Tree As TreeView = Find(Of TreeView)(Editor, "TreeView101")
            Tree.SelectedNode = Tree.Nodes(0)
            Editor.AddNodeAtLevel("Sys")
            Dim Fireground As TreeNode = Tree.Nodes(0).Nodes(0).Nodes(1)
            Fireground.Nodes(0).Remove()

            Dim Grid As DataGridView = Find(Of DataGridView)(Editor, "MyDataGridView_C_TP1_1")
            Assert.IsType(Of DataGridViewButtonCell)(Grid.Rows(0).Cells("RRDBChanges"))
            Assert.Equal("New System", Grid.Rows(1).Cells("Name").Value)
            Assert.True(Grid.Rows(1).Cells("RRDBChanges").ReadOnly)
            Assert.IsNotType(Of DataGridViewButtonCell)(Grid.Rows(1).Cells("RRDBChanges"))
            Assert.Equal(Grid.Columns.Count, Grid.Rows(1).Cells.Count)
            GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, {New DataGridViewCellEventArgs(Grid.Columns("RRDBChanges").Index, 0)})
            Dim Frm As FrmRRDBChanges_B_C = Main.FrmRRDBChanges1
            Assert.Equal("Franklin County Fire", Frm.TreeViewPS.Nodes(0).Text)
            Find(Of Button)(Frm, "Button3").PerformClick()
            Assert.Equal("Differences Found", Find(Of Label)(Frm, "Label3").Text)
            Find(Of Button)(Frm, "Button7").PerformClick()
            Assert.Equal("FG 1", Fireground.Nodes(0).Text)
            Frm.Close()
            Editor.Dispose()
            DatabaseDTests.EndMain()
        Finally
            Chooser.Dispose()
            Server.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' A system stamped by the RadioReference import, uploaded to the scanner (which keeps no
    ''' stamp) and downloaded into a new database, gets its stamp back and its RRDB Changes button.
    ''' </summary>
    <Fact>
    Public Sub DMASystemUploadedThenDownloadedIntoANewDatabaseKeepsItsStamp()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD996XT", Port)
        Try
            Dim Editor As DynamicDatabase_B = DatabaseBTests.NewEditor()
            DatabaseATests.OpenLink(Port)
            Editor.CreateDBFile()
            Main.DLULOptions_B = 1 Or 4
            DatabaseBTests.Transfer(Editor, "Button105")
            Dim Stamped As String = Stamp(Editor.TreeView101.Nodes(0))
            Main.DLULOptions_B = 32 Or 256
            DatabaseBTests.Transfer(Editor, "Button106")

            Editor.CreateDBFile()
            Main.DLULOptions_B = 1 Or 4
            DatabaseBTests.Transfer(Editor, "Button105")
            Dim System As TreeNode = Editor.TreeView101.Nodes(0)
            Assert.Equal("County Public Safety", System.Text)
            Assert.Equal(Stamped, Lines(System).Last)
            Editor.TreeView101.SelectedNode = System.Nodes(0)
            Assert.True(Find(Of Button)(Editor, "Button117").Visible)
        Finally
            DatabaseDTests.EndMain()
            StandIn.Kill()
        End Try
    End Sub

    ''' <summary>The favourites file: County as DatabaseCTests has it, with quick key 3, and a second list.</summary>
    Private Shared Function TwoLists() As String
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        Dim County() As String = DatabaseCTests.FavoritesLines(2).Split(vbTab(0))
        County(5) = "3"
        File.WriteAllLines(FileName, DatabaseCTests.FavoritesLines.Take(2).Concat({String.Join(vbTab, County)}).Concat(DatabaseCTests.FavoritesLines.Skip(3)).Concat(
            {"F-List" & vbTab & "Second" & vbTab & vbTab & "Off" & vbTab & "On" & vbTab & "5", DatabaseCTests.FavoritesLines(3).Replace("County Fire", "Second Fire")}))
        Return FileName
    End Function

    ''' <summary>A folder standing for the scanner's card or FTP root: its f_list.cfg names a list of the scanner's own.</summary>
    Private Shared Function ScannerFolder() As String
        Dim Root As String = Path.GetDirectoryName(DatabaseDTests.TempFile("x"))
        Directory.CreateDirectory(Path.Combine(Root, "BCDx36HP", "favorites_lists"))
        File.WriteAllLines(Path.Combine(Root, "BCDx36HP", "favorites_lists", "f_list.cfg"), {"F-List" & vbTab & "Scanner Own" & vbTab & "f_000001.hpd"})
        Return Root
    End Function

    ''' <summary>
    ''' Only the chosen list goes to the card, beside the scanner's own list; the scanner rewrites
    ''' the list files without the stamps, and the card read back gives the stamped system its stamp.
    ''' </summary>
    <Fact>
    Public Sub ChosenListWrittenToTheCardAndReadBackKeepsItsStamps()
        Dim Card As String = ScannerFolder()
        Dim Folder As String = Path.Combine(Card, "BCDx36HP", "favorites_lists")
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(TwoLists())
        Try
            Dim Lists As TreeNodeCollection = Find(Of TreeView)(Editor, "TreeView101").Nodes
            Dim Stamped As String = Stamp(Lists(0).Nodes(0))
            Using Choice As New FrmSelectFavorites_C
                Find(Of TreeView)(Choice, "TreeView1").Nodes.Add(New TreeNode("County") With {.Tag = Lists(0), .Checked = True})
                Editor.ScannerWrite(Card, Choice)
            End Using
            For Each ListFile As String In Directory.GetFiles(Folder, "f_*.hpd")
                File.WriteAllLines(ListFile, File.ReadAllLines(ListFile).Where(Function(l) Not l.StartsWith("RDB")))
            Next

            Assert.True(Editor.ScannerRead(Card))
            Assert.Equal({"Scanner Own", "County"}, Lists.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
            Assert.Equal("f_000002.hpd", Lists(1).Tag.ToString.Split(vbTab(0))(2))
            Assert.Equal(Stamped, Lines(Lists(1).Nodes(0)).Last)
            Assert.DoesNotContain(Lines(Lists(1).Nodes(1)), Function(l) l.StartsWith("RDB"))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' Scanner Read from the menu before anything was ever written to the scanner: the card holds
    ''' the open list without its stamps, and the stamped system keeps its stamp.
    ''' </summary>
    <Fact>
    Public Sub ScannerReadBeforeAnyWriteKeepsTheOpenListsStamps()
        Dim Card As String = ScannerFolder()
        Dim Folder As String = Path.Combine(Card, "BCDx36HP", "favorites_lists")
        File.WriteAllLines(Path.Combine(Folder, "f_list.cfg"), {"F-List" & vbTab & "County" & vbTab & "f_000001.hpd"})
        File.WriteAllLines(Path.Combine(Folder, "f_000001.hpd"), DatabaseCTests.FavoritesLines)
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, DatabaseCTests.FavoritesLines)
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(FileName)
        Dim Answerer As New Timer With {.Interval = 200}
        AddHandler Answerer.Tick, Sub()
                                      For Each Dialog As FrmSelectScanner_C In Application.OpenForms.OfType(Of FrmSelectScanner_C).Where(Function(f) f.Visible AndAlso f.Cursor IsNot Cursors.WaitCursor).ToList
                                          Dialog.DataGridView14.Rows(Dialog.DataGridView14.Rows.Add("BCD536HP", "", "", "", "", "", Card, "", "")).Selected = True
                                          Dialog.Button3.PerformClick()
                                      Next
                                  End Sub
        Try
            Dim Lists As TreeNodeCollection = Find(Of TreeView)(Editor, "TreeView101").Nodes
            Dim Stamped As String = Stamp(Lists(0).Nodes(0))
            Editor.SaveFavorites(FileName)
            Assert.False(File.Exists(Main.ProgramDataFilesPath & "ULDLRRDB.txt"))
            Answerer.Start()
            AudioServerTests.AnsweringMessages(Sub() CType(GetType(DynamicDatabase_C).GetProperty("ScannerReadMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Editor), ToolStripMenuItem).PerformClick())

            Assert.Equal("County Fire", Lists(0).Nodes(0).Text)
            Assert.Equal(Stamped, Lines(Lists(0).Nodes(0)).Last)
            Assert.False(File.Exists(Main.ProgramDataFilesPath & "TempRdb.txt"))
        Finally
            Answerer.Dispose()
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' FTP Scanner Write opens Select Favorites; with County chosen and every option on, the
    ''' scanner's lists are erased, County's system quick keys are all on, and the scanner's
    ''' profile turns on County's service type and favourites list quick key.
    ''' </summary>
    <Fact>
    Public Sub FTPWriteFollowsTheListsAndOptionsChosenInSelectFavorites()
        Dim Folder As String = ScannerFolder()
        Dim Lists As String = Path.Combine(Folder, "BCDx36HP", "favorites_lists")
        Dim Off As IEnumerable(Of String) = Enumerable.Repeat("Off", 100)
        File.WriteAllLines(Path.Combine(Folder, "profile.cfg"), {"ServiceType" & vbTab & String.Join(vbTab, Off.Take(40)), "QuickKeys" & vbTab & String.Join(vbTab, Off)})
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        Dim Server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m pyftpdlib -i 127.0.0.1 -p {Port} -d ""{Folder}"" -w") With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(TwoLists())
        Dim Answerer As New Timer With {.Interval = 200}
        AddHandler Answerer.Tick, Sub()
                                      For Each FTP As FrmFTP_C In Application.OpenForms.OfType(Of FrmFTP_C).Where(Function(f) f.Visible).ToList
                                          FTP.TextBox1.Text = "127.0.0.1:" & Port
                                          FTP.TextBox2.Text = "anonymous"
                                          FTP.TextBox3.Text = String.Empty
                                          FTP.Button1.PerformClick()
                                      Next
                                      ' A user sees the dialog once its Load has ticked the saved options and ended its wait cursor.
                                      For Each Choice As FrmSelectFavorites_C In Application.OpenForms.OfType(Of FrmSelectFavorites_C).Where(Function(f) f.Visible AndAlso f.Cursor IsNot Cursors.WaitCursor).ToList
                                          Find(Of TreeView)(Choice, "TreeView1").Nodes(1).Checked = False
                                          Choice.Button4.PerformClick()
                                      Next
                                  End Sub
        Try
            Dim Waited As Stopwatch = Stopwatch.StartNew
            Do
                Try
                    Using Client As New TcpClient("127.0.0.1", Port)
                    End Using
                    Exit Do
                Catch ex As SocketException When Waited.ElapsedMilliseconds < 10000
                    Threading.Thread.Sleep(100)
                End Try
            Loop
            Main.SelectFavoritesOptionsCheckboxes_C = 1 Or 2 Or 4 Or 8
            Answerer.Start()
            AudioServerTests.AnsweringMessages(Sub() CType(GetType(DynamicDatabase_C).GetProperty("FTPScannerWriteMenuItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Editor), ToolStripMenuItem).PerformClick())

            Dim Written() As String = File.ReadAllLines(Path.Combine(Lists, "f_list.cfg")).Where(Function(l) l.StartsWith("F-List")).ToArray
            Dim County() As String = Assert.Single(Written).Split(vbTab(0))
            Assert.Equal({"County", "f_000001.hpd"}, County.Skip(1).Take(2))
            Assert.Equal(Enumerable.Repeat("On", 100), County.Skip(17))
            Assert.Contains("County Fire", File.ReadAllText(Path.Combine(Lists, "f_000001.hpd")))
            Dim Profile() As String = File.ReadAllLines(Path.Combine(Folder, "profile.cfg"))
            Assert.Equal({21}, Profile(0).Split(vbTab(0)).Select(Function(v, i) If(v = "On", i, -1)).Where(Function(i) i > -1))
            Assert.Equal({4}, Profile(1).Split(vbTab(0)).Select(Function(v, i) If(v = "On", i, -1)).Where(Function(i) i > -1))
        Finally
            Answerer.Dispose()
            DatabaseCTests.Close(Editor)
            Server.Kill()
        End Try
    End Sub

End Class
