''' <summary>
''' The database tools: find and replace on the DMA tree (FrmFindReplace over DynamicDatabase_B)
''' and on the favorites tree (over DynamicDatabase_C), and sorting and text tags on the class-1
''' channel table.
''' </summary>
<Collection("Main")>
Public Class DatabaseToolsTests

    ''' <summary>
    ''' Starts a DMA scanner's program and opens a new database in its editor with one channel
    ''' group holding the channels given as name and frequency.
    ''' </summary>
    Private Shared Function OpenDMAEditor(ParamArray Channels() As String) As DynamicDatabase_B
        ImportTests.StartProgram(Main.RadioType.BCD996XT)
        ' The class-2 editor is on the database page of the main window.
        Dim Tabs As TabControl = CType(Main.fMain.Controls.Find("TabControl1", True)(0), TabControl)
        Dim Page As TabPage = Tabs.TabPages.Cast(Of TabPage).First(Function(p) p.Name = "TabPage11")
        Tabs.SelectedTab = Page
        Application.DoEvents()
        Dim Editor As DynamicDatabase_B = Page.Controls.OfType(Of DynamicDatabase_B).First
        Main.gsDBFile = Path.Combine(Main.ProgramDataFilesPath, "DMA.xml")
        Editor.CreateDBFile()
        Dim System As TreeNode = Editor.AddSystem("County", "Conventional", String.Empty, String.Empty)
        Editor.TreeView101.Nodes.Add(System)
        Dim Group As TreeNode = Editor.AddGroup("Fire", "C", String.Empty, String.Empty, String.Empty)
        System.Nodes.Add(Group)
        For i As Integer = 0 To Channels.Length - 1 Step 2
            Group.Nodes.Add(Editor.AddChannel(Channels(i), Channels(i + 1), "FM", String.Empty, String.Empty, String.Empty, String.Empty, Group, String.Empty, String.Empty, String.Empty))
        Next
        Return Editor
    End Function

    <Fact>
    Public Sub FindNextWalksTheMatchesAndReplaceAllRenamesOnlyThem()
        Dim Editor As DynamicDatabase_B = OpenDMAEditor("Fire Disp", "154.1300", "Police", "155.5650", "Fireground", "154.2800")
        Dim Group As TreeNode = Editor.TreeView101.Nodes(0).Nodes(0)

        Dim Frm As New FrmFindReplace
        Frm.Show()
        Application.DoEvents()
        Frm.ComboBox1.SelectedIndex = 0
        Frm.ComboBox2.Text = "        Channels - Conventional"
        Frm.ComboBox3.Text = "Channel Name"
        Frm.CheckBox5.Checked = False
        Frm.TextBoxFR1.Text = "Fire*"

        Frm.Button1.PerformClick()
        Assert.Equal("Fire Disp", Editor.TreeView101.SelectedNode.Text)
        Frm.Button1.PerformClick()
        Assert.Equal("Fireground", Editor.TreeView101.SelectedNode.Text)

        Frm.TextBoxFR2.Text = "Engine"
        Frm.Button4.PerformClick()
        Assert.Equal({"Engine", "Police", "Engine"}, Group.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
        Frm.Close()
        DatabaseDTests.EndMain()
    End Sub

    ''' <summary>
    ''' Find &amp; Replace from the favorites editor's menu on a file made here: an empty Find What
    ''' finds nothing, Find Next selects the matching channels in turn, and Find &amp; Replace All
    ''' renames only them, in their records and in the tree, and marks the file changed.
    ''' </summary>
    <Fact>
    Public Sub FavoritesFindNextSelectsAndReplaceAllRenamesOnlyTheMatches()
        ImportTests.StartProgram(Main.RadioType.BCD536HP)
        Main.DBFile_C = Path.Combine(Main.ProgramDataFilesPath, "f_000001.hpd")
        Dim Channel = Function(Name As String) String.Join(vbTab, {"C-Freq", "", "", Name, "Off", "154430000", "AUTO", "", "21", "Off", "2", "0", "Off", "Auto", "Off", "On", "Off", "Off"})
        File.WriteAllLines(Main.DBFile_C, {String.Join(vbTab, {"F-List", "County", "", "Off", "On", "Off", "Off"}),
            String.Join(vbTab, {"Conventional", "", "", "Fire Net", "Off", "", "Conventional", "Off", "Off", "0", "Off", "Off", "400", "Manual", "8"}),
            String.Join(vbTab, {"C-Group", "", "", "Dispatch", "Off", "00.000000N", "000.000000W", "0.0", "Circle", "Off", "Global"}),
            Channel("Fire Disp"), Channel("Police"), Channel("Fireground")})
        Dim Item = Function(Form As Form, Name As String) CType(Form.GetType.GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), ToolStripMenuItem)
        Item(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
        Dim Editor As DynamicDatabase_C = Main.DynDB_C
        Dim Tree As MyTreeView_C = CType(Editor.Controls.Find("TreeView101", True)(0), MyTreeView_C)
        Dim Group As TreeNode = Tree.Nodes(0).Nodes(0).Nodes(0)
        Item(Editor, "FindReplaceMenuItem").PerformClick()
        Dim Frm As FrmFindReplace = Main.FrmFindReplace1
        Application.DoEvents()
        Frm.ComboBox1.SelectedIndex = 0
        Frm.ComboBox2.Text = "C-Freq"
        Frm.ComboBox3.Text = "Name"
        Frm.CheckBox5.Checked = False
        Try
            ' The user answers the "Not Found" message the search shows.
            AudioServerTests.AnsweringMessages(
                Sub()
                    Frm.TextBoxFR1.Text = String.Empty
                    Frm.Button1.PerformClick()
                    Assert.True(Tree.SelectedNode Is Nothing OrElse Tree.SelectedNode.Level < 3)

                    Frm.TextBoxFR1.Text = "fire*"
                    Frm.Button1.PerformClick()
                    Assert.Same(Group.Nodes(0), Tree.SelectedNode)
                    Frm.Button1.PerformClick()
                    Assert.Same(Group.Nodes(2), Tree.SelectedNode)

                    Frm.TextBoxFR2.Text = "Engine"
                    Frm.Button4.PerformClick()
                    Assert.Equal({"Engine", "Police", "Engine"}, Group.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
                    Assert.Equal({"Engine", "Police", "Engine"}, Group.Nodes.Cast(Of TreeNode).Select(Function(n) n.Tag.ToString.Split(vbTab(0))(3)).ToArray)
                    Assert.Equal("Fire Net", Tree.Nodes(0).Nodes(0).Text)
                    ' The channel grid shown keeps its rows in step, the frequency in MHz.
                    Dim Channels As DataTable = CType(GetType(DynamicDatabase_C).GetProperty("DtConvFreqs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Editor), DataTable)
                    Assert.Equal({"Engine", "154.43000"}, {Channels.Rows(0)("Name").ToString, Channels.Rows(0)("Frequency").ToString})
                    Assert.EndsWith("*", Editor.Text)
                End Sub)
        Finally
            Frm.Close()
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    ''' <summary>
    ''' Update Text Tags from the favorites editor's menu: Upper Case renames a list and a system
    ''' whose names differ from it only in case, in their records and in the tree.
    ''' </summary>
    <Fact>
    Public Sub FavoritesUpperCaseTextTagsChangeNamesThatDifferOnlyInCase()
        ImportTests.StartProgram(Main.RadioType.BCD536HP)
        Main.DBFile_C = Path.Combine(Main.ProgramDataFilesPath, "f_000001.hpd")
        File.WriteAllLines(Main.DBFile_C, {String.Join(vbTab, {"F-List", "county", "", "Off", "On", "Off", "Off"}),
            String.Join(vbTab, {"Conventional", "", "", "fire net", "Off", "", "Conventional", "Off", "Off", "0", "Off", "Off", "400", "Manual", "8"})})
        Dim Item = Function(Form As Form, Name As String) CType(Form.GetType.GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), ToolStripMenuItem)
        Item(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
        Dim Editor As DynamicDatabase_C = Main.DynDB_C
        Dim Tree As MyTreeView_C = CType(Editor.Controls.Find("TreeView101", True)(0), MyTreeView_C)
        Try
            Tree.SelectedNode = Nothing
            Item(Editor, "UpdateTextTagsMenuItem").PerformClick()
            Main.FrmUpdateTextTags1.ComboBox1.SelectedIndex = 0
            Main.FrmUpdateTextTags1.Button1.PerformClick()
            Assert.Equal({"COUNTY", "FIRE NET"}, {Tree.Nodes(0).Text, Tree.Nodes(0).Nodes(0).Text})
            Assert.Equal("FIRE NET", Tree.Nodes(0).Nodes(0).Tag.ToString.Split(vbTab(0))(3))
        Finally
            Main.FrmUpdateTextTags1.Close()
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    ''' <summary>
    ''' The favorites editor opened again from the main window's menu after its File &gt; Exit
    ''' shows its tree: after File &gt; New the tree draws its list, a click on the list selects
    ''' it and Add System adds a system under it.
    ''' </summary>
    <Fact>
    Public Sub FavoritesEditorOpenedAgainDrawsAndUsesItsTree()
        ImportTests.StartProgram(Main.RadioType.BCD536HP)
        Dim Item = Function(Form As Form, Name As String) CType(Form.GetType.GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), ToolStripMenuItem)
        Item(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
        Item(Main.DynDB_C, "ExitMenuItem").PerformClick()
        Item(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
        Dim Editor As DynamicDatabase_C = Main.DynDB_C
        Dim Tree As MyTreeView_C = CType(Editor.Controls.Find("TreeView101", True)(0), MyTreeView_C)
        Try
            Item(Editor, "NewMenuItem").PerformClick()
            Dim Drawn As New List(Of TreeNode)
            AddHandler Tree.DrawNode, Sub(sender, e) Drawn.Add(e.Node)
            Tree.Invalidate()
            Application.DoEvents()
            Assert.Contains(Tree.Nodes(0), Drawn)

            Dim At As New MouseEventArgs(MouseButtons.Left, 1, Tree.Nodes(0).Bounds.X + 5, Tree.Nodes(0).Bounds.Y + 5, 0)
            For Each Handler As String In {"OnMouseDown", "OnMouseUp"}
                GetType(MyTreeView_B).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tree, {At})
            Next
            Assert.Same(Tree.Nodes(0), Tree.SelectedNode)
            Item(Editor, "AddMenuItemSysLevel1").PerformClick()
            Assert.Equal("New System", Tree.Nodes(0).Nodes(0).Text)
        Finally
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub DuplicateFrequenciesAreCountedAcrossTheDatabase()
        OpenDMAEditor("Fire Disp", "154.1300", "Police", "155.5650", "Fire Mutual", "154.1300")
        Using Frm As New FrmDuplicates_A_B
            Frm.Show()
            Application.DoEvents()
            Frm.ComboBox1.SelectedIndex = 0
            Frm.ComboBox2.Text = "Channel Names - Conventional"
            Assert.Equal("Duplicates: 0", Frm.Label3.Text)
            Frm.ComboBox2.Text = "Frequencies - Conventional"
            Assert.Equal("Duplicates: 2", Frm.Label3.Text)
        End Using
        DatabaseDTests.EndMain()
    End Sub

    ''' <summary>
    ''' Favorites Utilities > Find Duplicates: a system chosen offers its kind of items, and over
    ''' all favorites the frequency that two systems share is counted and found.
    ''' </summary>
    <Fact>
    Public Sub FavoritesFindDuplicatesCountsAndFindsTheSharedFrequency()
        ImportTests.StartProgram(Main.RadioType.BCD536HP)
        Main.DBFile_C = Path.Combine(Main.ProgramDataFilesPath, "f_000001.hpd")
        Dim Channel = Function(Name As String, Frequency As String) String.Join(vbTab, {"C-Freq", "", "", Name, "Off", Frequency, "AUTO", "", "21"})
        File.WriteAllLines(Main.DBFile_C, {"F-List" & vbTab & "County",
            "Conventional" & vbTab & vbTab & vbTab & "City" & vbTab & "Off" & vbTab & vbTab & "Conventional", "C-Group" & vbTab & vbTab & vbTab & "Fire", Channel("City Fire", "154430000"),
            "Conventional" & vbTab & vbTab & vbTab & "Town" & vbTab & "Off" & vbTab & vbTab & "Conventional", "C-Group" & vbTab & vbTab & vbTab & "Fire", Channel("Town Fire", "154430000"), Channel("Town EMS", "155340000")})
        Dim Item = Function(Form As Form, Name As String) CType(Form.GetType.GetProperty(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), ToolStripMenuItem)
        Item(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
        Dim Editor As DynamicDatabase_C = Main.DynDB_C
        Item(Editor, "FindDuplicatesMenuItem").PerformClick()
        Dim Frm As FrmDuplicates_C = Application.OpenForms.OfType(Of FrmDuplicates_C).Single
        Dim Scope As ComboBox = CType(Frm.Controls.Find("ComboBox1", True)(0), ComboBox)
        Scope.SelectedIndex = 2
        Assert.Equal("County " & Chr(149) & " City", Scope.Text)
        Assert.Equal(3, CType(Frm.Controls.Find("ComboBox2", True)(0), ComboBox).Items.Count)
        Scope.SelectedIndex = 0
        Assert.Equal("2", Frm.Controls.Find("Label5", True)(0).Text)
        CType(Frm.Controls.Find("Button1", True)(0), Button).PerformClick()
        Assert.Equal("City Fire", CType(Editor.Controls.Find("TreeView101", True)(0), MyTreeView_C).SelectedNode.Text)
        Frm.Close()
        Editor.Dispose()
        DatabaseDTests.EndMain()
    End Sub

    <Fact>
    Public Sub SortOrdersAChannelRangeAndTextTagsTakeTheCaseAsked()
        ImportTests.StartProgram(Main.RadioType.BC785D)
        Main.gsDBFile = Path.Combine(Main.ProgramDataFilesPath, "Database.xml")
        Main.DynDB_A.CreateDBFile()
        Dim Rows As Data.DataRowCollection = Main.GDVChannels_A.Table.Rows
        Rows(0)("Frequency") = 460.125D : Rows(0)("Text Tag") = "city police"
        Rows(1)("Frequency") = 154.43D : Rows(1)("Text Tag") = "county fire"
        Rows(2)("Frequency") = 155.565D : Rows(2)("Text Tag") = String.Empty

        Using Sort As New FrmSort_A_B
            Sort.Show()
            Sort.ComboBox1.Text = "Frequency"
            Sort.ComboBox2.SelectedIndex = 0
            Sort.TextBox1.Text = "1"
            Sort.TextBox2.Text = "3"
            Sort.Button1.PerformClick()
        End Using
        Assert.Equal({154.43D, 155.565D, 460.125D}, Enumerable.Range(0, 3).Select(Function(i) CDec(Rows(i)("Frequency"))).ToArray)
        ' The channel numbers stay where they were; only the contents moved.
        Assert.Equal({1, 2, 3}, Enumerable.Range(0, 3).Select(Function(i) CInt(Rows(i)("Channel"))).ToArray)

        Using Tags As New FrmUpdateTextTags_A_B
            Tags.Show()
            Tags.ComboBox1.SelectedIndex = 0
            Tags.TextBox1.Text = "1"
            Tags.TextBox2.Text = "2"
            Tags.Button1.PerformClick()
            Assert.Equal("Text Tags Updated: 1", Tags.Label2.Text)
        End Using
        Assert.Equal({"COUNTY FIRE", "", "city police"}, Enumerable.Range(0, 3).Select(Function(i) Rows(i)("Text Tag").ToString).ToArray)
        DatabaseDTests.EndMain()
    End Sub

End Class
