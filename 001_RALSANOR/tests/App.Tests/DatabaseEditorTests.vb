Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' The class-5 database editor: its file round trip, the row rules it rests on, and a download
''' and upload through the scanner link against the scanner stand-in.
''' </summary>
<Collection("Main")>
Public Class DatabaseDTests

    ''' <summary>
    ''' Starts the main window on the scanner link named, as the program does before its editor
    ''' opens from the menu.
    ''' </summary>
    Friend Shared Sub StartMain(CommPort As String, Optional Model As Main.RadioType = Main.RadioType.BC125AT)
        Main.ProgramDataFilesPath = Path.GetDirectoryName(TempFile("x")) & Path.DirectorySeparatorChar
        Main.VirtualScanner1 = Nothing
        Main.ScannerData1 = New ScannerData
        Main._RadioType = Model
        Main.CommPort = CommPort
        Main.URLDataList = New List(Of String) From {"127.0.0.1"}
        Main.fMain = New FrmMain
        Main.dmMain = Main.fMain
        Main.ProgramFinishedLoading = True
        Main.ProgramClosing = False
        Main.fMain.Show()
        Application.DoEvents()
    End Sub

    Friend Shared Sub EndMain()
        Main.ProgramClosing = True
        Main.fMain.Close()
        Main.fMain.Dispose()
        Main.ProgramClosing = False
        Main.ProgramFinishedLoading = False
    End Sub

    Private Shared Function NewEditor() As DynamicDatabase_D
        Main._RadioType = Main.RadioType.BC125AT
        Main.MaxChannels = 550
        Main.DBFile_D = String.Empty
        Dim Editor As New DynamicDatabase_D
        Main.DynDB_D = Editor
        Editor.Show()
        Application.DoEvents()
        Return Editor
    End Function

    Friend Shared Function TempFile(Name As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Path.Combine(Folder, Name)
    End Function

    Private Shared Sub SetChannel(Row As System.Data.DataRow, Name As String, Frequency As String)
        Row("NAME") = Name
        Row("FRQ") = Frequency
        Row("MOD") = "FM"
        Row("CTCSS_DCS") = "67.0 Hz"
        Row("DLY") = "2 Sec."
        Row("LOUT") = False
        Row("PRI") = True
        Row("RECORD") = False
    End Sub

    <Fact>
    Public Sub EditedChannelsAreThereAfterSaveAndReopen()
        Dim FileName As String = TempFile("BC125AT.txt")
        StartMain("NONE")
        Dim Editor As DynamicDatabase_D = NewEditor()
        Try
            Assert.EndsWith("[unnamed file]", Editor.Text)
            SetChannel(Editor.DtConvFreqs.Rows(0), "Fire Main", "154.4300")
            SetChannel(Editor.DtConvFreqs.Rows(60), "Ops", "460.0250")
            Editor.DtConvFreqs.Rows(60)("CTCSS_DCS") = "Off"
            Editor.ComboBox107.Text = "Plus On"
            Editor.ComboBox110.Text = "Off"
            Editor.SaveDBFile(FileName)
            ' A tone of Off is the scanner's code 0.
            Assert.Equal("0", File.ReadAllLines(FileName).First(Function(l) l.StartsWith("CIN,61,")).Split(","c)(5))
            Assert.False(Editor.Text.EndsWith("(Changed)"))
            Editor.DtConvFreqs.Rows(1)("NAME") = "Edit"
            Assert.EndsWith("(Changed)", Editor.Text)
        Finally
            Editor.Dispose()
        End Try

        ' After a restart the saved file is first in the recent files of the File menu, and opens from there.
        Main.SaveOptions()
        Main.MRUList_D = New List(Of String)
        Main.LoadOptions()
        Editor = NewEditor()
        Try
            Dim FileMenu As ToolStripMenuItem = CType(CType(Editor.Controls.Find("MenuStrip1", True)(0), MenuStrip).Items("FileMenuItem1"), ToolStripMenuItem)
            Dim Recent As ToolStripItem = FileMenu.DropDownItems("ToolStripMenuItem1")
            Assert.EndsWith(FileName, Recent.Text)
            Recent.PerformClick()
            Assert.Equal("Plus On", Editor.ComboBox107.Text)
            Assert.Equal("Off", Editor.ComboBox110.Text)
            Dim Row As System.Data.DataRow = Editor.DtConvFreqs.Rows(0)
            Assert.Equal("Fire Main", Row("NAME"))
            Assert.Equal("154.4300", Row("FRQ"))
            Assert.Equal("67.0 Hz", Row("CTCSS_DCS"))
            Assert.Equal("2 Sec.", Row("DLY"))
            Assert.True(CBool(Row("PRI")))
            Assert.Equal("Ops", Editor.DtConvFreqs.Rows(60)("NAME"))
            Assert.Equal("Off", Editor.DtConvFreqs.Rows(60)("CTCSS_DCS"))
            ' The second bank's grid shows its own 50 channels, the row of channel 61 among them.
            Dim Bank2 As DataGridView = CType(Editor.Controls.Find("MyDataGridView_D_TP2", True)(0), DataGridView)
            Assert.Equal(50, Bank2.Rows.Count)
            Assert.Equal("Ops", Bank2.Rows(10).Cells("NAME").Value)
            Assert.Equal(FileName, Main.DBFile_D)
            ' A key beep level of two digits comes back as it was saved.
            Editor.ComboBox110.Text = "10"
            Editor.SaveDBFile(FileName)
            Recent.PerformClick()
            Assert.Equal("10", Editor.ComboBox110.Text)
        Finally
            Editor.Dispose()
            EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub SelectedRowsMoveAndClearInsideTheirBank()
        StartMain("NONE")
        Dim Editor As DynamicDatabase_D = NewEditor()
        Try
            SetChannel(Editor.DtConvFreqs.Rows(0), "First", "154.4300")
            SetChannel(Editor.DtConvFreqs.Rows(1), "Second", "155.1000")
            Dim Grid As DataGridView = Editor.GetDGV()
            Grid.ClearSelection()
            Grid.Rows(0).Selected = True
            Editor.MoveSelectedRows(1)
            Assert.Equal("Second", Editor.DtConvFreqs.Rows(0)("NAME"))
            Assert.Equal("First", Editor.DtConvFreqs.Rows(1)("NAME"))
            Assert.Equal("2", Editor.DtConvFreqs.Rows(1)("INDEX"))
            Assert.True(Grid.Rows(1).Selected)

            ' The first row of a bank moves no further up.
            Grid.ClearSelection()
            Grid.Rows(0).Selected = True
            Editor.MoveSelectedRows(-1)
            Assert.Equal("Second", Editor.DtConvFreqs.Rows(0)("NAME"))

            CType(Editor.Controls.Find("MenuStrip1", True)(0), MenuStrip).Items.Find("DeleteMenuItem", True)(0).PerformClick()
            Assert.Equal(DBNull.Value, Editor.DtConvFreqs.Rows(0)("NAME"))
            Assert.Equal("1", Editor.DtConvFreqs.Rows(0)("INDEX"))
        Finally
            Editor.Dispose()
            EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub AnEditedChannelUploadedThenDownloadedComesBackChanged()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BC125AT", Port)
        Dim Editor As DynamicDatabase_D = Nothing
        Try
            StartMain("NONE")
            DatabaseATests.OpenLink(Port)
            Editor = NewEditor()
            SetChannel(Editor.DtConvFreqs.Rows(2), "Tower", "119.1000")
            Editor.DtConvFreqs.Rows(2)("MOD") = "AM"

            Assert.Equal(1, Transfer(Editor, 2))
            Editor.DtConvFreqs.Rows(2)("NAME") = "Changed here"
            Assert.Equal(1, Transfer(Editor, 1))

            Dim Row As System.Data.DataRow = Editor.DtConvFreqs.Rows(2)
            Assert.Equal("Tower", Row("NAME"))
            Assert.Equal("119.1000", Row("FRQ"))
            Assert.Equal("AM", Row("MOD"))
            Assert.Equal("67.0 Hz", Row("CTCSS_DCS"))
        Finally
            If Editor IsNot Nothing Then Editor.Dispose()
            EndMain()
            StandIn.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ClearOptionsEmptyTheBanksTheyNameBeforeTheTransfer()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BC125AT", Port)
        Dim Editor As DynamicDatabase_D = Nothing
        Try
            StartMain("NONE")
            DatabaseATests.OpenLink(Port)
            Editor = NewEditor()
            SetChannel(Editor.DtConvFreqs.Rows(0), "Bank one", "154.4300")
            SetChannel(Editor.DtConvFreqs.Rows(50), "Bank two", "460.0250")
            Transfer(Editor, 2, 32 Or 512 Or 1024 Or 2048)

            ' Uploading bank 1 after clearing all banks leaves bank 2 of the scanner empty; then
            ' downloading bank 2 after clearing all banks empties bank 1 of the editor.
            Transfer(Editor, 2, 32 Or 256 Or 1024)
            Transfer(Editor, 1, 1 Or 8 Or 2048)
            Assert.Equal(DBNull.Value, Editor.DtConvFreqs.Rows(0)("NAME"))
            Assert.Equal(String.Empty, Editor.DtConvFreqs.Rows(50)("NAME"))
            Assert.Equal(String.Empty, Editor.DtConvFreqs.Rows(50)("FRQ"))
        Finally
            If Editor IsNot Nothing Then Editor.Dispose()
            EndMain()
            StandIn.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the download (1) or upload (2) dialog's transfer of bank 1, or as Options say, as its
    ''' button does, with the dialog shown modeless; returns the bank count left unchecked, that is done.
    ''' </summary>
    Private Shared Function Transfer(Editor As DynamicDatabase_D, Type As Integer, Optional Options As Integer = 0) As Integer
        Main.DLULOptions_D = If(Options <> 0, Options, If(Type = 1, 1, 32) Or 1024)
        Using Dialog As New frmDLUL_D With {.Tag = Type}
            GetType(DynamicDatabase_D).GetField("frmDLUL", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Editor, Dialog)
            Dialog.Show()
            Application.DoEvents()
            Editor.DownLoadUpload()
            Dim Done As Integer = If(Dialog.CheckedListBox1.GetItemChecked(0), 0, 1)
            Dialog.Close()
            Return Done
        End Using
    End Function

End Class

''' <summary>
''' The favorites lists editor (classes 3 and 4): a file read into the tree, added nodes saved and
''' read again, and the levels at which each kind of node may be added.
''' </summary>
<Collection("Main")>
Public Class DatabaseCTests

    Friend Shared ReadOnly FavoritesLines As String() = {
        "TargetModel" & vbTab & "BCDx36HP", "FormatVersion" & vbTab & "1.00",
        String.Join(vbTab, {"F-List", "County", "", "Off", "On", "Off", "Off"}),
        String.Join(vbTab, {"Conventional", "", "", "County Fire", "Off", "", "Conventional", "Off", "Off", "0", "Off", "Off", "400", "Manual", "8"}),
        String.Join(vbTab, {"C-Group", "", "", "Dispatch", "Off", "00.000000N", "000.000000W", "0.0", "Circle", "Off", "Global"}),
        String.Join(vbTab, {"C-Freq", "", "", "Main", "Off", "154430000", "AUTO", "", "21", "Off", "2", "0", "Off", "Auto", "Off", "On", "Off", "Off"}),
        String.Join(vbTab, {"Trunk", "", "", "Metro", "Off", "", "P25Standard", "Off", "Off", "Auto", "Ignore", "Srch", "Off", "Off", "0", "Off", "Off", "Analog", "On", "Off", "On", ""})}

    Friend Shared Function OpenEditor(FileName As String) As DynamicDatabase_C
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Main.DBFile_C = FileName
        ' The window's bounds as the options file keeps them.
        Main.DynamicDatabaseSize_C = New Drawing.Size(1000, 700)
        Main.DynamicDatabaseLocation_C = New Drawing.Point(0, 0)
        Main.DynamicDatabase_C_Splitter = 300
        Dim Editor As New DynamicDatabase_C
        Main.DynDB_C = Editor
        Editor.Show()
        Application.DoEvents()
        Return Editor
    End Function

    Private Shared Function Tree(Editor As DynamicDatabase_C) As MyTreeView_C
        Return CType(Editor.Controls.Find("TreeView101", True)(0), MyTreeView_C)
    End Function

    Friend Shared Sub Close(Editor As DynamicDatabase_C)
        Editor.Dispose()
        DatabaseDTests.EndMain()
    End Sub

    <Fact>
    Public Sub AddedNodesAreThereAfterSaveAndReopen()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, FavoritesLines)
        Dim Editor As DynamicDatabase_C = OpenEditor(FileName)
        Try
            Dim Nodes As TreeNodeCollection = Tree(Editor).Nodes
            Assert.Equal("County", Nodes(0).Text)
            Assert.Equal({"County Fire", "Metro"}, Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
            Tree(Editor).SelectedNode = Nodes(0).Nodes(0).Nodes(0).Nodes(0)
            Assert.Equal("C-Freq", Editor.AddNodeAtLevel("Freq").Tag.ToString.Split(vbTab(0))(0))
            Assert.EndsWith("*", Editor.Text)
            ' The channel grid shows MHz; an edited frequency goes back into its record in Hz.
            Dim Channels As DataTable = Member(Of DataTable)(Editor, "DtConvFreqs")
            Assert.Equal("154.43000", Channels.Rows(0)("Frequency").ToString)
            Channels.Rows(1)("Frequency") = "460.5"
            Assert.Equal("460500000", Tree(Editor).SelectedNode.Tag.ToString.Split(vbTab(0))(5))
            Editor.SaveFavorites(FileName)
            Assert.False(Editor.Text.EndsWith("*"))
        Finally
            Close(Editor)
        End Try
        ' A restart keeps the recent files.
        Main.SaveOptions()
        Main.MRUList_C = New List(Of String)
        Main.LoadOptions()
        Assert.Equal(FileName, Main.MRUList_C(0))

        Editor = OpenEditor(FileName)
        Try
            Dim Group As TreeNode = Tree(Editor).Nodes(0).Nodes(0).Nodes(0)
            Assert.Equal({"Main", "New Channel"}, Group.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
            Assert.Equal(FileName, Main.MRUList_C(0))
        Finally
            Close(Editor)
        End Try
    End Sub

    <Fact>
    Public Sub EachKindOfNodeIsAddedAtItsLevelUnderAParentItFits()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, FavoritesLines)
        Dim Editor As DynamicDatabase_C = OpenEditor(FileName)
        Try
            Dim View As MyTreeView_C = Tree(Editor)
            Dim Conventional As TreeNode = View.Nodes(0).Nodes(0)
            Dim Trunk As TreeNode = View.Nodes(0).Nodes(1)

            ' From a channel the new system goes to the favorites list above it.
            View.SelectedNode = Conventional.Nodes(0).Nodes(0)
            Assert.Same(View.Nodes(0), Editor.AddNodeAtLevel("Sys").Parent)

            ' A site fits a trunked system only; a department takes its system's kind.
            View.SelectedNode = Conventional
            Assert.Null(Editor.AddNodeAtLevel("Site"))
            Assert.StartsWith("C-Group", Editor.AddNodeAtLevel("Dep").Tag.ToString)
            View.SelectedNode = Trunk
            Assert.StartsWith("T-Group", Editor.AddNodeAtLevel("Dep").Tag.ToString)
            Dim Site As TreeNode = Editor.AddNodeAtLevel("Site")
            Assert.Equal(2, Site.Level)

            ' A frequency under a site is a trunk frequency; a talkgroup needs a trunked department.
            Assert.StartsWith("T-Freq", Editor.AddNodeAtLevel("Freq").Tag.ToString)
            View.SelectedNode = Conventional.Nodes(0)
            Assert.Null(Editor.AddNodeAtLevel("TGID"))

            ' A favorites list is always a top node.
            Assert.Equal(0, Editor.AddNodeAtLevel("Fav").Level)
            Assert.Equal(2, View.Nodes.Count)
        Finally
            Close(Editor)
        End Try
    End Sub

    <Fact>
    Public Sub ADMADatabaseImportsAsANewFavoritesList()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, FavoritesLines)
        Dim DMAFile As String = DatabaseDTests.TempFile("DMA.xml")
        File.WriteAllText(DMAFile, "<DMA><Record>SIN,1,CNV,Fire</Record><Record>GIN,1,C,Dispatch</Record><Record>CIN,1,Main,01544300,NFM,64</Record>" &
                          "<Record>SIN,2,MOT2,Metro</Record><Record>SIF,1,MOT,North</Record><Record>TFQ,1,08515625,3</Record><Record>GIN,2,T,Police</Record><Record>TIN,1,Patrol,1234</Record></DMA>")
        Dim Editor As DynamicDatabase_C = OpenEditor(FileName)
        Try
            Editor.ImportDMA(DMAFile)
            Dim List As TreeNode = Tree(Editor).Nodes(1)
            Assert.Equal("Favorite Import", List.Text)
            Assert.Equal({"Fire", "Metro"}, Names(List.Nodes))
            Assert.Equal({"North", "Police"}, Names(List.Nodes(1).Nodes))
            Dim Channel() As String = List.Nodes(0).Nodes(0).Nodes(0).Tag.ToString.Split(vbTab(0))
            Assert.Equal({"C-Freq", "Main", "154430000", "NFM", "TONE=C67.0"}, {Channel(0), Channel(3), Channel(5), Channel(6), Channel(7)})
            Assert.Equal("851562500", List.Nodes(1).Nodes(0).Nodes(0).Tag.ToString.Split(vbTab(0))(5))
            Assert.Equal("1234", List.Nodes(1).Nodes(1).Nodes(0).Tag.ToString.Split(vbTab(0))(5))
        Finally
            Close(Editor)
        End Try
    End Sub

    <Fact>
    Public Sub FavoritesReadFromTheCardAndEditedAreWrittenBack()
        ' The card in mass-storage mode: its list file names each list's own file.
        Dim Card As String = Path.GetDirectoryName(DatabaseDTests.TempFile("x"))
        Dim Folder As String = Path.Combine(Card, "BCDx36HP", "favorites_lists")
        Directory.CreateDirectory(Folder)
        File.WriteAllLines(Path.Combine(Folder, "f_list.cfg"), FavoritesLines.Take(2).Concat({FavoritesLines(2).Replace("County" & vbTab, "County" & vbTab & "f_000007.hpd")}))
        ' The trunked system's fleet map is a line of its own after the system's record.
        Dim FleetMap As String = String.Join(vbTab, {"FleetMap", "", "1", "2", "3", "4", "5", "6", "7", "8"})
        File.WriteAllLines(Path.Combine(Folder, "f_000007.hpd"), FavoritesLines.Take(2).Concat(FavoritesLines.Skip(3)).Concat({FleetMap}))
        Dim Editor As DynamicDatabase_C = OpenEditor(String.Empty)
        Try
            Assert.True(Editor.ScannerRead(Card))
            Dim Nodes As TreeNodeCollection = Tree(Editor).Nodes
            Assert.Equal({"County Fire", "Metro"}, Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
            Tree(Editor).SelectedNode = Nodes(0).Nodes(0).Nodes(0)
            Editor.AddNodeAtLevel("Freq")
            Using Choice As New FrmSelectFavorites_C
                CType(Choice.Controls.Find("TreeView1", True)(0), TreeView).Nodes.Add(New TreeNode("County") With {.Tag = Nodes(0), .Checked = True})
                Editor.ScannerWrite(Card, Choice)
            End Using
            Assert.Equal("f_000001.hpd", File.ReadAllLines(Path.Combine(Folder, "f_list.cfg"))(2).Split(vbTab(0))(2))
            Assert.Equal({FavoritesLines(6), FleetMap}, File.ReadAllLines(Path.Combine(Folder, "f_000001.hpd")).Skip(6))
            Assert.True(Editor.ScannerRead(Card))
            Assert.Equal({"Main", "New Channel"}, Tree(Editor).Nodes(0).Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
            Assert.False(Editor.ScannerRead(Path.GetDirectoryName(DatabaseDTests.TempFile("x"))))
        Finally
            Close(Editor)
        End Try
    End Sub

    ''' <summary>A member of the editor that its own assembly reaches, such as a menu item.</summary>
    Private Shared Function Member(Of T)(Editor As DynamicDatabase_C, Name As String) As T
        Return CType(GetType(DynamicDatabase_C).GetProperty(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Editor), T)
    End Function

    Private Shared Function Names(Nodes As TreeNodeCollection) As String()
        Return Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
    End Function

    <Fact>
    Public Sub CopiedNodesArePastedOnlyUnderAParentOfTheirLevelAndKind()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, FavoritesLines)
        Dim Editor As DynamicDatabase_C = OpenEditor(FileName)
        Try
            Dim View As MyTreeView_C = Tree(Editor)
            Dim Conventional As TreeNode = View.Nodes(0).Nodes(0)
            View.SelectedNode = Conventional.Nodes(0)
            Member(Of ToolStripMenuItem)(Editor, "CopyMenuItem").PerformClick()

            ' A conventional department does not go under a trunked system, nor beside a system.
            View.SelectedNode = View.Nodes(0).Nodes(1)
            Assert.False(Editor.PasteNodes())
            View.SelectedNode = View.Nodes(0)
            Assert.False(Editor.PasteNodes())
            View.SelectedNode = Conventional.Nodes(0).Nodes(0)
            Assert.True(Editor.PasteNodes())
            Assert.Equal({"Dispatch", "Dispatch"}, Names(Conventional.Nodes))
            Assert.Equal({"Main"}, Names(Conventional.Nodes(1).Nodes))

            ' The tree menu names the selected nodes as a series and deletes them.
            View.SelectedNodes = New List(Of TreeNode) From {Conventional.Nodes(1), Conventional.Nodes(0)}
            Member(Of ToolStripMenuItem)(Editor, "FillSeriesContextMenuStrip1").PerformClick()
            Assert.Equal({"Dispatch1", "Dispatch2"}, Names(Conventional.Nodes))
            Assert.StartsWith("C-Group" & vbTab & vbTab & vbTab & "Dispatch2" & vbTab, Conventional.Nodes(1).Tag.ToString)
            View.SelectedNodes = New List(Of TreeNode) From {Conventional.Nodes(1)}
            Editor.DeleteNodes(False)
            Assert.Equal({"Dispatch1"}, Names(Conventional.Nodes))
        Finally
            Close(Editor)
        End Try
    End Sub

    <Fact>
    Public Sub GridMenuItemsChangeTheClickedColumnAndSortItsNodes()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, FavoritesLines.Take(6).Concat({FavoritesLines(5).Replace("Main", "alpha").Replace("154430000", "29700000")}).Concat(FavoritesLines.Skip(6)))
        Dim Editor As DynamicDatabase_C = OpenEditor(FileName)
        Try
            Dim Group As TreeNode = Tree(Editor).Nodes(0).Nodes(0).Nodes(0)
            Tree(Editor).SelectedNode = Group
            Dim Grid As MyDataGridView_C = CType(Editor.Controls.Find("MyDataGridView_C_TP15_1", True)(0), MyDataGridView_C)
            Application.DoEvents()
            Assert.Equal(2, Grid.Rows.Count)
            ' The right click that opens the grid menu on the Name column; Mono's grid then
            ' selects the clicked cell alone, so the rows are selected after it.
            Dim Cell As Drawing.Rectangle = Grid.GetCellDisplayRectangle(Grid.Columns("Name").Index, 0, False)
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid,
                {New MouseEventArgs(MouseButtons.Right, 1, Cell.X + 5, Cell.Y + 5, 0)})
            Grid.Item("Name", 1).Selected = True
            Member(Of ToolStripMenuItem)(Editor, "ABCDEFToolStripMenuItem2").PerformClick()
            Assert.Equal({"MAIN", "ALPHA"}, Names(Group.Nodes))
            Member(Of ToolStripMenuItem)(Editor, "SortAscendingToolStripMenuItem").PerformClick()
            Assert.Equal({"ALPHA", "MAIN"}, Names(Group.Nodes))
            Assert.Equal("ALPHA", Grid.Item("Name", 0).Value)
            Assert.EndsWith("*", Editor.Text)
            ' Frequencies sort by their value: 154.43 MHz comes before 29.7 MHz in descending order.
            Cell = Grid.GetCellDisplayRectangle(Grid.Columns("Frequency").Index, 0, False)
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid,
                {New MouseEventArgs(MouseButtons.Right, 1, Cell.X + 5, Cell.Y + 5, 0)})
            Member(Of ToolStripMenuItem)(Editor, "SortDescendingToolStripMenuItem").PerformClick()
            Assert.Equal({"MAIN", "ALPHA"}, Names(Group.Nodes))
            Assert.Equal("MAIN", Grid.Item("Name", 0).Value)
        Finally
            Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' A name typed, then a grid menu opened on a cell open for typing: each Sort ends that edit,
    ''' orders the nodes and the rows, and leaves no text box over them.
    ''' </summary>
    <Fact>
    Public Sub EachSortAfterTypedCellsOrdersTheRows()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, FavoritesLines.Take(6).Concat({FavoritesLines(5).Replace("Main", "delta"), FavoritesLines(5).Replace("Main", "charlie")}).Concat(FavoritesLines.Skip(6)))
        Dim Editor As DynamicDatabase_C = OpenEditor(FileName)
        Try
            Dim Group As TreeNode = Tree(Editor).Nodes(0).Nodes(0).Nodes(0)
            Tree(Editor).SelectedNode = Group
            Dim Grid As MyDataGridView_C = CType(Editor.Controls.Find("MyDataGridView_C_TP15_1", True)(0), MyDataGridView_C)
            Grid.CurrentCell = Grid.Item("Name", 1)
            Grid.BeginEdit(True)
            Grid.EditingControl.Text = "bravo"
            Grid.CurrentCell = Grid.Item("Name", 2)
            Grid.BeginEdit(True)
            For Each Sort As String() In {({"SortAscendingToolStripMenuItem", "bravo", "charlie", "Main"}), ({"SortDescendingToolStripMenuItem", "Main", "charlie", "bravo"}),
                                          ({"SortAscendingToolStripMenuItem", "bravo", "charlie", "Main"}), ({"SortDescendingToolStripMenuItem", "Main", "charlie", "bravo"})}
                Dim Cell As Drawing.Rectangle = Grid.GetCellDisplayRectangle(Grid.Columns("Name").Index, 2, False)
                GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid,
                    {New MouseEventArgs(MouseButtons.Right, 1, Cell.X + 5, Cell.Y + 5, 0)})
                Member(Of ToolStripMenuItem)(Editor, Sort(0)).PerformClick()
                Assert.Equal(Sort.Skip(1), Names(Group.Nodes))
                Assert.Equal(Sort.Skip(1), Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Name").Value)))
                Assert.Null(Grid.EditingControl)
            Next
        Finally
            Close(Editor)
        End Try
    End Sub

    <Fact>
    Public Sub FleetMapAndLocationEditedInTheirTabsAreInTheSavedFile()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, FavoritesLines)
        Dim Editor As DynamicDatabase_C = OpenEditor(FileName)
        Dim Find As Func(Of String, Control) = Function(Name) Editor.Controls.Find(Name, True)(0)
        Try
            Tree(Editor).SelectedNode = Tree(Editor).Nodes(0).Nodes(1)
            ' Size S-13 of block 0 takes blocks 1 to 3 with it.
            CType(Find("ComboBox_TP13_1"), ComboBox).SelectedItem = "S-13"
            Assert.False(Find("ComboBox_TP13_2").Enabled)
            CType(Find("ComboBox_TP13_5"), ComboBox).SelectedItem = "S-11"
            Tree(Editor).SelectedNode = Tree(Editor).Nodes(0).Nodes(0).Nodes(0)
            Find("TextBox_TP12_3").Text = "5.0"
            Editor.SaveFavorites(FileName)
        Finally
            Close(Editor)
        End Try
        Dim Lines() As String = File.ReadAllLines(FileName)
        Assert.Equal("5.0", Lines(4).Split(vbTab(0))(7))
        Assert.Equal(String.Join(vbTab, {"FleetMap", "", "D", "0", "0", "0", "B", "0", "0", "0"}), Lines(7))
    End Sub

    <Fact>
    Public Sub QuickKeyStatusBoxesFollowTheSelectedListAndAreSaved()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, FavoritesLines)
        Dim Editor As DynamicDatabase_C = OpenEditor(FileName)
        Dim Box As Func(Of Integer, CheckBox) = Function(i) CType(Editor.Controls.Find("CheckBox_TP3_" & i.ToString("00"), True)(0), CheckBox)
        Try
            Tree(Editor).SelectedNode = Tree(Editor).Nodes(0).Nodes(0)
            Box(7).Checked = True
            Assert.EndsWith("*", Editor.Text)
            ' Another list shows its own keys, all off.
            Tree(Editor).SelectedNode = Editor.AddNodeAtLevel("Fav")
            Assert.False(Box(7).Checked)
            Editor.SaveFavorites(FileName)
        Finally
            Close(Editor)
        End Try

        Editor = OpenEditor(FileName)
        Try
            Tree(Editor).SelectedNode = Tree(Editor).Nodes(0)
            Assert.True(Box(7).Checked)
            Assert.False(Box(8).Checked)
        Finally
            Close(Editor)
        End Try
    End Sub

End Class
