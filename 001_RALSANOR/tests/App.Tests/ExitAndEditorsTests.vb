Imports System.Reflection

''' <summary>
''' Ending the program with an editor open, the BCD160DN family's class-5 database, a new DMA
''' channel's frequency cell and the favourites editor's Sentinel database import.
''' </summary>
<Collection("Main")>
Public Class ExitAndEditorsTests

    Friend Shared Function MenuItem(Form As Form, Name As String) As ToolStripMenuItem
        Return CType(Form.GetType.GetProperty(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Form), ToolStripMenuItem)
    End Function

    <Fact>
    Public Sub ExitWithTheFavoritesEditorOpenWritesTheOptions()
        Main.ProgramDataFilesPath = Path.GetDirectoryName(DatabaseDTests.TempFile("x")) & Path.DirectorySeparatorChar
        Main.fMain = Nothing
        Main.VirtualScanner1 = Nothing
        Main._RadioType = Main.RadioType.BCD536HP
        Main.CommPort = "NONE"
        Main.MRUList_C = New List(Of String) From {"Fire.hpd"}
        Main.ProgramFinishedLoading = False
        ' The user passes the splash, then, once the main window has loaded and shows, opens the
        ' favourites editor and chooses File > Exit.
        Dim User As New Timer With {.Interval = 200}
        AddHandler User.Tick, Sub()
                                  Dim Splash As FrmSplash = Application.OpenForms.OfType(Of FrmSplash).FirstOrDefault
                                  If Splash IsNot Nothing Then CType(Splash.Controls.Find("Button2", True)(0), Button).PerformClick()
                                  If Not Main.ProgramFinishedLoading Then Exit Sub
                                  User.Stop()
                                  MenuItem(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
                                  MenuItem(Main.fMain, "ExitToolStripMenuItem").PerformClick()
                              End Sub
        User.Start()
        Main.Main()
        User.Dispose()
        Assert.Null(Main.DynDB_C)
        Assert.Contains("<Item>Fire.hpd</Item>", File.ReadAllText(Main.ProgramDataFilesPath & Main.OptionsFileName))
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowAsksTheFavoritesEditorToSaveItsChanges()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, DatabaseCTests.FavoritesLines)
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(FileName)
        Dim Tree As MyTreeView_C = CType(Editor.Controls.Find("TreeView101", True)(0), MyTreeView_C)
        Tree.SelectedNode = Tree.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
        Editor.AddNodeAtLevel("Freq")
        Dim Asked As Boolean = False
        ' The user closes the main window and answers Yes to the editor's save question.
        Using Answer As New Timer With {.Interval = 100}
            AddHandler Answer.Tick, Sub()
                                        Dim Question As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = "MessageBoxForm")
                                        If Question IsNot Nothing Then Asked = True : Question.Controls.OfType(Of Button).Single(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                    End Sub
            Answer.Start()
            Main.fMain.Close()
        End Using
        Assert.True(Asked)
        Assert.True(Editor.IsDisposed)
        Assert.Contains("New Channel", File.ReadAllText(FileName))
        DatabaseDTests.EndMain()
    End Sub

    <Fact>
    Public Sub ABCD160DNDatabaseIsMadeSavedAndReopenedWithItsServiceLists()
        Dim FileName As String = DatabaseDTests.TempFile("BCD160DN.txt")
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD160DN)
        ' An error while the editor loads fails the test rather than waiting on Mono's error dialog.
        Dim Failure As Exception = Nothing
        Dim Catcher As Threading.ThreadExceptionEventHandler = Sub(s, e) Failure = e.Exception
        AddHandler Application.ThreadException, Catcher
        MenuItem(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
        RemoveHandler Application.ThreadException, Catcher
        Dim Editor As DynamicDatabase_D = Main.DynDB_D
        Try
            Assert.Null(Failure)
            MenuItem(Editor, "NewMenuItem").PerformClick()
            Dim Lists As DataGridView = Editor.DataGridViewServiceList
            Assert.Equal(14, Lists.Rows.Count)
            Lists.Rows(11).Cells("Bank1").Value = "Racing"
            Lists.Rows(12).Cells("Status").Value = False
            Editor.DataGridViewSearchBanks.Rows(0).Cells("Step").Value = "2.5K"
            Editor.SaveDBFile(FileName)
            ' Racing is the 22nd service, sent as 23; a bank left unassigned as 1.
            Assert.Contains("SLS,12,Custom 1,23,1,1,1,1,1,1,1,1,1", File.ReadAllLines(FileName))
            Assert.Equal("250", File.ReadAllLines(FileName).First(Function(l) l.StartsWith("CSP,")).Split(","c)(5))

            MenuItem(Editor, "NewMenuItem").PerformClick()
            Editor.OpenDBFile(FileName)
            Assert.Equal("Database: " & FileName, CType(Main.fMain.Controls.Find("StatusStrip1", True)(0), StatusStrip).Items(2).Text)
            Assert.Equal("Pub.Safety LOW", Lists.Rows(0).Cells("Bank1").Value)
            Assert.Equal("Racing", Lists.Rows(11).Cells("Bank1").Value)
            Assert.False(CBool(Lists.Rows(12).Cells("Status").Value))
            Assert.True(CBool(Lists.Rows(13).Cells("Status").Value))
        Finally
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    ''' <summary>Runs Action while each message box is answered OK, and returns the texts shown.</summary>
    Friend Shared Function MessagesShown(Action As Action) As List(Of String)
        Dim Texts As New List(Of String)
        Using Answerer As New Timer With {.Interval = 100}
            AddHandler Answerer.Tick, Sub()
                                          For Each Box As MyMessageBoxForm In Application.OpenForms.OfType(Of MyMessageBoxForm).ToList
                                              If Box.DialogResult = DialogResult.OK Then Continue For
                                              Texts.Add(Box.Controls.OfType(Of Label).First.Text)
                                              Box.DialogResult = DialogResult.OK
                                          Next
                                      End Sub
            Answerer.Start()
            Action()
            Dim Waited As Stopwatch = Stopwatch.StartNew
            Do While Waited.ElapsedMilliseconds < 500
                Application.DoEvents()
            Loop
        End Using
        Return Texts
    End Function

    <Fact>
    Public Sub ANewChannelsFrequencyLeftAtZeroIsNoInvalidChange()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
        Main.gsDBFile = DatabaseDTests.TempFile("DMA.xml")
        Dim Editor As DynamicDatabase_B = Main.DynDB_B
        CType(Editor.Parent.Parent, TabControl).SelectedTab = CType(Editor.Parent, TabPage)
        Try
            Editor.CreateDBFile()
            Dim System As TreeNode = Editor.AddSystem("County", "Conventional", String.Empty, String.Empty)
            Editor.TreeView101.Nodes.Add(System)
            Dim Group As TreeNode = Editor.AddGroup("Fire", "C", String.Empty, String.Empty, String.Empty)
            System.Nodes.Add(Group)
            Editor.TreeView101.SelectedNode = Group
            CType(Editor.Controls.Find("Button110", True)(0), Button).PerformClick()
            Application.DoEvents()

            ' The new channel's frequency cell is edited and left unchanged for the tree: its edit box
            ' and then the grid lose the focus, as under Mono. The value left as it was is no change;
            ' the one message left is the edit box's range message, shown when the focus leaves it.
            ' The grid ends the edit once the focus is on the tree, as after a click there.
            Dim Grid As DataGridView = Editor.DataGridView101
            Grid.CurrentCell = Grid.Rows(0).Cells("Frequency")
            Grid.BeginEdit(True)
            Dim Box As Control = Grid.EditingControl
            Dim Leave = Sub(Target As Control) GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
            Dim Texts As List(Of String) = MessagesShown(Sub()
                                                             Leave(Box)
                                                             Editor.TreeView101.Focus()
                                                             If Grid.IsCurrentCellInEditMode Then Leave(Grid)
                                                         End Sub)
            Assert.DoesNotContain("Invalid Frequency", Texts)
            Assert.Equal("00000000", Group.Nodes(0).Tag.ToString.Split(","c)(3))
        Finally
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub TheLastLineOfAStateFileIsImported()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        MenuItem(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
        Dim Folder As String = Path.GetDirectoryName(DatabaseDTests.TempFile("hpdb.cfg"))
        File.WriteAllLines(Path.Combine(Folder, "hpdb.cfg"), {
            String.Join(vbTab, "StateInfo", "StateId=5", "CountryId=1", "California", "CA"),
            String.Join(vbTab, "CountyInfo", "CountyId=7", "StateId=5", "Alameda")})
        File.WriteAllText(Path.Combine(Folder, "s_000000.hpd"), String.Empty)
        Dim Last As String = String.Join(vbTab, "C-Freq", "CFreqId=101", "CGroupId=10", "EMS 1", "Off", "155340000", "FM")
        File.WriteAllLines(Path.Combine(Folder, "s_000005.hpd"), {
            String.Join(vbTab, "Conventional", "AgencyId=1", "StateId=5", "Alameda County", "Off", "", "Conventional"),
            String.Join(vbTab, "AreaState", "AgencyId=1", "StateId=5"),
            String.Join(vbTab, "AreaCounty", "AgencyId=1", "CountyId=7"),
            String.Join(vbTab, "C-Group", "CGroupId=10", "AgencyId=1", "Fire", "Off"),
            String.Join(vbTab, "C-Freq", "CFreqId=100", "CGroupId=10", "Fire Dispatch", "Off", "154430000", "FM"),
            Last})
        Main.FrmImportHPDB_C1 = New FrmImportHPDB_C(Folder)
        Try
            Main.FrmImportHPDB_C1.Show(Main.DynDB_C)
            Dim Tree As TreeView = CType(Main.FrmImportHPDB_C1.Controls.Find("TreeView1", True)(0), TreeView)
            Dim County As TreeNode = Tree.Nodes(0).Nodes(0).Nodes(0)
            Tree.Nodes(0).Expand()
            Tree.Nodes(0).Nodes(0).Expand()
            ' Under Mono a county's scopes are laid out only after its first expand, so the user
            ' expands it a second time.
            County.Expand()
            Application.DoEvents()
            County.Collapse()
            County.Expand()
            Dim Fire As TreeNode = County.Nodes(2).Nodes(0).Nodes(0)
            Assert.Equal("Fire", Fire.Text)
            Assert.EndsWith(vbCrLf & Last, Fire.Tag.ToString)
        Finally
            Main.FrmImportHPDB_C1.Close()
            Main.DynDB_C.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

End Class
