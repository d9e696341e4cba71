Imports System.Reflection

''' <summary>
''' The log grids' rows imported into the open editor from the grids' menu (class 1, 3 and 5
''' editors), and the Play, Stop and Pause boxes of the Recordings and UID tabs.
''' </summary>
<Collection("Main")>
Public Class LogGridImportPlayTests

    Private Shared Function Find(Of T As Control)(Parent As Control, Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>
    ''' The UID grid shows a unit heard on a conventional channel and one heard on a talk group. The
    ''' class-1 and BC125AT windows show the History grid only, whose rows are read by the same
    ''' column names.
    ''' </summary>
    Private Shared Function UIDGrid() As DataGridView
        General.UIDList.Clear()
        General.UIDList.Add(New UIDData("1001", "Engine 2", "1001", "", "1", "00:00:02", "", "", "", "", "", "", "Fire Disp", "154.4300/1", "", "", "False"))
        General.UIDList.Add(New UIDData("1002", "Car 7", "1002", "2001", "1", "00:00:02", "", "", "", "", "", "", "Police TG", "", "", "", "False"))
        Main.fMain.InitiateUIDLookup()
        Return CType(GetType(FrmMain).GetProperty("DataGridView16", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.fMain), DataGridView)
    End Function

    ''' <summary>
    ''' The import item of a log grid's menu, as a right-click on the grid shows it (the window
    ''' message that opens the menu of the control clicked).
    ''' </summary>
    Private Shared Function ImportItem(Grid As DataGridView) As ToolStripItem
        Dim At As Drawing.Point = Grid.PointToScreen(New Drawing.Point(5, 30))
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, {Message.Create(Grid.Handle, &H7B, Grid.Handle, New IntPtr(At.Y * 65536 + At.X))})
        Return Grid.ContextMenuStrip.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Import Selected Rows To Editor")
    End Function

    ''' <summary>
    ''' Opens the menu of the grid on its page, selects every row, right-clicks the first where the
    ''' window holds the grid (the selection stays), and imports the rows from the menu.
    ''' </summary>
    Friend Shared Sub ImportAllRows(Grid As DataGridView)
        If TypeOf Grid.Parent.Parent Is TabControl Then CType(Grid.Parent.Parent, TabControl).SelectedTab = CType(Grid.Parent, TabPage)
        Dim Item As ToolStripItem = ImportItem(Grid)
        Grid.SelectAll()
        If Grid.FindForm() IsNot Nothing Then RightClick(Grid)
        Assert.True(Item.Available)
        Item.PerformClick()
        Grid.ContextMenuStrip.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>A right-click on the first row of the grid, on its page shown.</summary>
    Friend Shared Sub RightClick(Grid As DataGridView)
        If TypeOf Grid.Parent.Parent Is TabControl Then CType(Grid.Parent.Parent, TabControl).SelectedTab = CType(Grid.Parent, TabPage)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid, {New MouseEventArgs(MouseButtons.Right, 1, 5, 30, 0)})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SelectedUIDRowsImportIntoTheSelectedFavoritesList()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Main.DBFile_C = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(Main.DBFile_C, {"F-List" & vbTab & "County", "F-List" & vbTab & "State"})
        Dim Editor As New DynamicDatabase_C
        Main.DynDB_C = Editor
        Try
            Editor.Show()
            Application.DoEvents()
            Dim Lists As TreeNodeCollection = Find(Of TreeView)(Editor, "TreeView101").Nodes
            Find(Of MyTreeView_C)(Editor, "TreeView101").SelectedNode = Lists(1)
            ' A name typed in the UID After Lookup column goes to its row.
            Dim Grid As DataGridView = UIDGrid()
            Grid.Rows(1).Cells("UIDAfter").Value = "Car 9"
            ImportAllRows(Grid)

            Dim Systems As TreeNode() = Lists(1).Nodes.Cast(Of TreeNode).ToArray
            Assert.Equal({"Conventional", "Trunk"}, Systems.Select(Function(n) n.Tag.ToString.Split(vbTab(0))(0)).ToArray)
            Assert.All(Systems, Sub(n) Assert.Equal("UID Log", n.Text))
            Dim Channel() As String = Systems(0).Nodes(0).Nodes(0).Tag.ToString.Split(vbTab(0))
            Assert.Equal({"C-Freq", "Fire Disp", "154430000"}, {Channel(0), Channel(3), Channel(5)})
            ' Each unit ID heard goes to the unit IDs of the trunked system, beside the talk group.
            Dim Records As String()() = Systems(1).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Tag.ToString.Split(vbTab(0))).ToArray
            Assert.Equal({"UnitIds:Engine 2:1001", "TGID:Police TG:2001", "UnitIds:Car 9:1002"}, Records.Select(Function(r) r(0) & ":" & r(3) & ":" & If(r(0) = "TGID", r(5), r(4))).ToArray)
            Assert.Empty(Lists(0).Nodes)
            ' The recordings grid's menu offers Find & Replace only.
            Dim Recordings As DataGridView = Find(Of DataGridView)(Main.fMain, "DataGridView9")
            Assert.False(ImportItem(Recordings).Available)
            Recordings.ContextMenuStrip.Close()
        Finally
            General.UIDList.Clear()
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub SelectedRowsFillTheBankShownOfTheClassOneDatabase()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BC785D)
        Try
            Main.gsDBFile = DatabaseDTests.TempFile("BC785D.xml")
            Main.DynDB_A.CreateDBFile()
            Main.DynDB_A.TabControl5.SelectedIndex = 1
            ImportAllRows(UIDGrid())

            Dim Channel As DataRow = Main.GDVChannels_A.Table.Rows(Main.MaxChannels \ 11)
            Assert.Equal(154.43D, CDec(Channel("Frequency")))
            Assert.Equal("History Log", Channel("Text Tag"))
            Assert.Equal(0D, CDec(Main.GDVChannels_A.Table.Rows(Main.MaxChannels \ 11 + 1)("Frequency")))
            Assert.Equal("2001", Main.GDVTrunkListBank_A.Table.Rows(100)("Talk Group ID"))
        Finally
            General.UIDList.Clear()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub SelectedRowsFillTheBankShownOfTheClassFiveEditor()
        DatabaseDTests.StartMain("NONE")
        Main.MaxChannels = 550
        Main.DBFile_D = String.Empty
        Dim Editor As New DynamicDatabase_D
        Main.DynDB_D = Editor
        Try
            Editor.Show()
            Application.DoEvents()
            Find(Of TabControl)(Editor, "TabControlChannels").SelectedIndex = 1
            ImportAllRows(UIDGrid())

            ' The talk group is no channel of this editor: only the frequency comes in.
            Assert.Equal("History Log", Editor.DtConvFreqs.Rows(Editor.ChannelsPerBank)("NAME"))
            Assert.Equal("154.4300", Editor.DtConvFreqs.Rows(Editor.ChannelsPerBank)("FRQ"))
            Assert.Equal(String.Empty, Editor.DtConvFreqs.Rows(Editor.ChannelsPerBank + 1)("NAME").ToString)
        Finally
            General.UIDList.Clear()
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    ''' <summary>
    ''' Each box of the players goes to its recorder's Selector, which first counts the output
    ''' devices through winmm; Mono has no winmm, so the count fails there.
    ''' </summary>
    <Fact>
    Public Sub PlayStopAndPauseGoToTheRecordersPlayer()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Try
            For Each Box As String In {"RecorderCheckBox103", "RecorderCheckBox104", "RecorderCheckBox105", "RecorderUIDCheckBox103", "RecorderUIDCheckBox104", "RecorderUIDCheckBox105"}
                Dim Click As Exception = Assert.Throws(Of TargetInvocationException)(Sub() GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Of CheckBox)(Main.fMain, Box), {EventArgs.Empty}))
                Assert.IsType(Of DllNotFoundException)(Click.InnerException)
                Assert.Contains(If(Box.Contains("UID"), "RecorderUID.Selector", "Recorder.Selector"), Click.InnerException.StackTrace)
            Next
        Finally
            DatabaseDTests.EndMain()
        End Try
    End Sub

End Class
