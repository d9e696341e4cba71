Imports System.ComponentModel

''' <summary>
''' The favourites editor: the save question of a file with no name yet, the RRDB Changes cell
''' after a Systems column sort and after a delete, Add System after a close and reopen, grid
''' rows tied each to its own node, each grid with its own type's records, imported nodes copied
''' and pasted, and the Export / Print report's quick keys and filters.
''' </summary>
<Collection("Main")>
Public Class FavoritesCloseReportTests

    Private Shared Function Find(Of T As Control)(Parent As Control, Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs Action while each question is answered Yes or OK and each file dialog is given FileName
    ''' (cancelled when it is empty); returns the questions asked.
    ''' </summary>
    Private Shared Function Answering(FileName As String, Action As Action) As List(Of String)
        Dim Questions As New List(Of String)
        Dim Answered As New HashSet(Of Form)
        Using Answerer As New Timer With {.Interval = 100}
            AddHandler Answerer.Tick, Sub()
                                          For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso Answered.Add(f)).ToList
                                              Dim Buttons As List(Of Button) = Dialog.Controls.OfType(Of Button).ToList
                                              If Dialog.GetType.Name = "MessageBoxForm" Then
                                                  Questions.Add(Dialog.Text)
                                                  Buttons.Single(Function(b) {"Yes", "OK"}.Contains(b.Text.Replace("&", ""))).PerformClick()
                                              ElseIf TypeOf Dialog Is MyMessageBoxForm Then
                                                  Questions.Add(Dialog.Text)
                                                  Dialog.DialogResult = DialogResult.OK
                                              ElseIf Dialog.GetType.Name = "DialogForm" AndAlso FileName = String.Empty Then
                                                  Buttons.Single(Function(b) b.Text = "Cancel").PerformClick()
                                              ElseIf Dialog.GetType.Name = "DialogForm" Then
                                                  Dialog.Controls.OfType(Of ComboBox).Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                                                  Buttons.Single(Function(b) b.Text = "Save").PerformClick()
                                              Else
                                                  Answered.Remove(Dialog)
                                              End If
                                          Next
                                      End Sub
            Answerer.Start()
            Action()
        End Using
        Return Questions
    End Function

    ''' <summary>
    ''' An untouched new file closes without a question. A changed one answered Yes at the main
    ''' window's close goes to Save As: cancelled there, the editor and the program stay open;
    ''' given a name, the file is written there and the editor closes.
    ''' </summary>
    <Fact>
    Public Sub ANewFavoritesFileAnsweredYesAtTheCloseIsSavedThroughSaveAs()
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(String.Empty)
        Try
            ExitAndEditorsTests.MenuItem(Editor, "NewMenuItem").PerformClick()
            Assert.Empty(Answering(String.Empty, Sub() ExitAndEditorsTests.MenuItem(Editor, "CloseMenuItem").PerformClick()))
            ExitAndEditorsTests.MenuItem(Editor, "NewMenuItem").PerformClick()
            Editor.AddNodeAtLevel("Fav")
            Assert.Single(Answering(String.Empty, Sub() Main.fMain.Close()))
            Assert.False(Editor.IsDisposed)
            Assert.False(Main.fMain.IsDisposed)

            Dim FileName As String = DatabaseDTests.TempFile("New.hpd")
            Answering(FileName, Sub() Editor.Close())
            Assert.True(Editor.IsDisposed)
            Assert.Contains("F-List" & vbTab & "Favorites List 2", File.ReadAllLines(FileName).Select(Function(l) String.Join(vbTab, l.Split(vbTab(0)).Take(2))))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>Opens the favourites file with its first system, County Fire, stamped as imported from RadioReference.</summary>
    Private Shared Function OpenWithImportedSystem(ByRef Tree As MyTreeView_C) As DynamicDatabase_C
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, DatabaseCTests.FavoritesLines)
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(FileName)
        Tree = Find(Of MyTreeView_C)(Editor, "TreeView101")
        GetType(FrmMain).Assembly.GetType("RRDBChangesCommonRoutines").GetMethod("AppendRRNode").Invoke(Nothing, {Tree.Nodes(0).Nodes(0), "RR=3,ctid=2052,cid=501"})
        Return Editor
    End Function

    Private Shared Function RowNames(Grid As DataGridView) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Name").Value)).ToArray
    End Function

    ''' <summary>The names of the Systems rows with an RRDB Changes button.</summary>
    Private Shared Function ButtonRows(Grid As DataGridView) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) TypeOf r.Cells("RRDBChanges") Is DataGridViewButtonCell).Select(Function(r) CStr(r.Cells("Name").Value)).ToArray
    End Function

    ''' <summary>
    ''' After a column sort of the Systems grid, after the list is selected again with the rows
    ''' put in their sorted places, and after Delete Selected Nodes on a shown system then a sort,
    ''' the grid holds the systems left and the RRDB Changes button is on the imported one only.
    ''' </summary>
    <Fact>
    Public Sub AfterASystemsSortOrADeleteTheRRDBChangesButtonStaysOnTheImportedSystem()
        Dim Tree As MyTreeView_C = Nothing
        Dim Editor As DynamicDatabase_C = OpenWithImportedSystem(Tree)
        Try
            Dim List As TreeNode = Tree.Nodes(0)
            Tree.SelectedNode = List.Nodes(0)
            Tree.SelectedNode = List
            Dim Grid As DataGridView = Find(Of DataGridView)(Editor, "MyDataGridView_C_TP1_1")
            Grid.Sort(Grid.Columns("Name"), ListSortDirection.Descending)
            Assert.Equal({"Metro", "County Fire"}, RowNames(Grid))
            Assert.Equal({"County Fire"}, ButtonRows(Grid))
            Tree.SelectedNode = List.Nodes(0)
            Tree.SelectedNode = List
            Assert.Equal({"County Fire"}, ButtonRows(Grid))
            Assert.Equal(Grid.Columns.Count, Grid.Rows(0).Cells.Count)

            ExitAndEditorsTests.MenuItem(Editor, "AddMenuItemSysLevel1").PerformClick()
            Tree.SelectedNode = List.Nodes(1)
            Assert.Single(Answering(String.Empty, Sub() ExitAndEditorsTests.MenuItem(Editor, "DeleteMenuItem").PerformClick()))
            Grid.Sort(Grid.Columns("Name"), ListSortDirection.Descending)
            Assert.Equal({"New System", "County Fire"}, RowNames(Grid))
            Assert.Equal({"County Fire"}, ButtonRows(Grid))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' After File > Close with a node selected and the file opened again, the list the tree's focus
    ''' selects shows its systems, and Add System with no click in the tree adds a system to it, as on
    ''' a file just opened.
    ''' </summary>
    <Fact>
    Public Sub AfterCloseAndReopenAddSystemAddsAsOnAFileJustOpened()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, DatabaseCTests.FavoritesLines)
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(FileName)
        Try
            Dim Tree As MyTreeView_C = Find(Of MyTreeView_C)(Editor, "TreeView101")
            Tree.SelectedNode = Tree.Nodes(0).Nodes(0)
            ExitAndEditorsTests.MenuItem(Editor, "CloseMenuItem").PerformClick()
            Editor.OpenFavorites(FileName)
            Tree.Focus()
            Assert.Equal({"County Fire", "Metro"}, RowNames(Find(Of DataGridView)(Editor, "MyDataGridView_C_TP1_1")))
            Assert.Empty(Answering(String.Empty, Sub() ExitAndEditorsTests.MenuItem(Editor, "AddMenuItemSysLevel1").PerformClick()))
            Assert.Equal({"County Fire", "Metro", "New System"}, Tree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' No grid shows the NodeHashCode column, though a grid makes its columns when its tab first
    ''' shows; an import marks the title as changed.
    ''' </summary>
    <Fact>
    Public Sub NoGridShowsTheNodeColumnAndAnImportMarksTheTitle()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, DatabaseCTests.FavoritesLines)
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(FileName)
        Try
            Dim Tabs As TabControl = Find(Of TabControl)(Editor, "TabControl1")
            For Each Page As TabPage In Tabs.TabPages
                Tabs.SelectedTab = Page
                Application.DoEvents()
                For Each Grid As DataGridView In Page.Controls.OfType(Of DataGridView)
                    Assert.DoesNotContain(Grid.Columns.Cast(Of DataGridViewColumn), Function(c) c.Visible AndAlso c.Name = "NodeHashCode")
                Next
            Next
            Dim List As TreeNode = Find(Of MyTreeView_C)(Editor, "TreeView101").Nodes(0)
            Editor.Import(4, New ArrayList From {"Fire" & vbTab & "154.4300"}, Nothing, String.Empty, CStr(List.GetHashCode))
            Assert.EndsWith(" *", Editor.Text)
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' Two equal New System records renamed in the Systems grid each rename their own node. A
    ''' system renamed ABC DEF from the tree menu keeps its Systems row, which a sort then finds
    ''' with the RRDB Changes button on the imported system only. Log rows imported into the
    ''' selected list show in its Systems grid at once.
    ''' </summary>
    <Fact>
    Public Sub SystemsRowsStayTiedToTheirOwnNodes()
        Dim Tree As MyTreeView_C = Nothing
        Dim Editor As DynamicDatabase_C = OpenWithImportedSystem(Tree)
        Try
            Dim List As TreeNode = Tree.Nodes(0)
            Dim Grid As DataGridView = Find(Of DataGridView)(Editor, "MyDataGridView_C_TP1_1")
            Dim Rename As Action(Of Integer, String) = Sub(Row, Name) CType(Grid.Rows(Row).DataBoundItem, DataRowView).Row("Name") = Name
            Tree.SelectedNode = List
            ExitAndEditorsTests.MenuItem(Editor, "AddMenuItemSysLevel1").PerformClick()
            ExitAndEditorsTests.MenuItem(Editor, "AddMenuItemSysLevel1").PerformClick()
            Rename(3, "Second")
            Rename(2, "First")
            Assert.Equal({"County Fire", "Metro", "First", "Second"}, List.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))

            Tree.SelectedNode = List
            Tree.SelectedNode = List.Nodes(0)
            ExitAndEditorsTests.MenuItem(Editor, "ABCDEFContextMenuStrip2").PerformClick()
            Grid.Sort(Grid.Columns("Name"), ListSortDirection.Ascending)
            Assert.Equal({"COUNTY FIRE", "First", "Metro", "Second"}, RowNames(Grid))
            Assert.Equal({"COUNTY FIRE"}, ButtonRows(Grid))

            Tree.SelectedNode = List
            Editor.Import(4, New ArrayList From {"Fire" & vbTab & "154.4300"}, Nothing, String.Empty, CStr(List.GetHashCode))
            Assert.Contains("History Log", RowNames(Grid))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' An imported system and an imported channel copy and paste with their RadioReference stamp;
    ''' the pasted system has its RRDB Changes button, and renamed in its grid it leaves the original.
    ''' </summary>
    <Fact>
    Public Sub ImportedNodesPasteWithTheirStamp()
        Dim Tree As MyTreeView_C = Nothing
        Dim Editor As DynamicDatabase_C = OpenWithImportedSystem(Tree)
        Try
            Dim List As TreeNode = Tree.Nodes(0)
            Dim Group As TreeNode = List.Nodes(0).Nodes(0)
            GetType(FrmMain).Assembly.GetType("RRDBChangesCommonRoutines").GetMethod("AppendRRNode").Invoke(Nothing, {Group.Nodes(0), "RR=3,fid=7"})
            Tree.SelectedNode = Group.Nodes(0)
            ExitAndEditorsTests.MenuItem(Editor, "CopyMenuItem").PerformClick()
            Assert.True(Editor.PasteNodes())
            Assert.Equal(Group.Nodes(0).Tag, Group.Nodes(1).Tag)

            Tree.SelectedNode = List.Nodes(0)
            ExitAndEditorsTests.MenuItem(Editor, "CopyMenuItem").PerformClick()
            Tree.SelectedNode = List
            Assert.True(Editor.PasteNodes())
            Assert.Equal(List.Nodes(0).Tag, List.Nodes(2).Tag)
            Dim Grid As DataGridView = Find(Of DataGridView)(Editor, "MyDataGridView_C_TP1_1")
            CType(Grid.Rows(2).DataBoundItem, DataRowView).Row("Name") = "Copy"
            Assert.Equal({"County Fire", "Metro", "Copy"}, List.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Assert.Equal({"County Fire", "Copy"}, ButtonRows(Grid))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>The Name of each record that a grid's table holds.</summary>
    Private Shared Function TableNames(Editor As DynamicDatabase_C, Grid As String) As String()
        Return CType(Find(Of DataGridView)(Editor, Grid).DataSource, BindingSource).Cast(Of DataRowView).Select(Function(r) CStr(r("Name"))).ToArray
    End Function

    ''' <summary>
    ''' Each grid shows only the records of its own type: a trunked system's groups in Departments
    ''' and its sites in Sites, a group's talk groups in Channels and its unit IDs in Unit IDs; a
    ''' selected leaf's tab is its type's, and an edit in the Unit IDs grid goes to the unit ID, its
    ''' alert tone and level shown and set as one "tone,level" cell.
    ''' </summary>
    <Fact>
    Public Sub EachGridShowsOnlyTheRecordsOfItsOwnType()
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(MetroFile(String.Join(vbTab, {"UnitIds", "", "", "Chief", "7", "3", "5", "Off", "On"})))
        Try
            Dim Tree As MyTreeView_C = Find(Of MyTreeView_C)(Editor, "TreeView101")
            Dim Tabs As TabControl = Find(Of TabControl)(Editor, "TabControl1")
            Dim Metro As TreeNode = Tree.Nodes(0).Nodes(1)
            Tree.SelectedNode = Metro
            Assert.Equal({"Police"}, TableNames(Editor, "MyDataGridView_C_TP4_1"))
            Assert.Equal({"North"}, TableNames(Editor, "MyDataGridView_C_TP5_1"))
            Tree.SelectedNode = Metro.Nodes(1).Nodes(1)
            Assert.Equal("Unit IDs", Tabs.SelectedTab.Text)
            Assert.Equal({"Chief"}, TableNames(Editor, "MyDataGridView_C_TP6_1"))
            Assert.Equal("Tone=3 / Level=5", Find(Of DataGridView)(Editor, "MyDataGridView_C_TP6_1").Rows(0).Cells("AlertTone").FormattedValue)
            Assert.Equal({"Patrol"}, TableNames(Editor, "MyDataGridView_C_TP14_1"))
            Tree.SelectedNode = Metro.Nodes(0)
            Assert.Equal("Sites", Tabs.SelectedTab.Text)
            Assert.Equal({"North"}, TableNames(Editor, "MyDataGridView_C_TP5_1"))

            Tree.SelectedNode = Metro.Nodes(1)
            Dim UnitID As DataRow = CType(Find(Of DataGridView)(Editor, "MyDataGridView_C_TP6_1").DataSource, BindingSource).Cast(Of DataRowView).Single.Row
            UnitID("UnitID") = "42"
            UnitID("AlertTone") = "Off,Auto"
            Assert.Equal({"UnitIds", "", "", "Chief", "42", "Off", "Auto", "Off", "On"}, Metro.Nodes(1).Nodes(1).Tag.ToString.Split(vbTab(0)))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>The favourites file of DatabaseCTests with a site, a group and a talk group in Metro, then More.</summary>
    Private Shared Function MetroFile(ParamArray More() As String) As String
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        Dim Lines As New List(Of String)(DatabaseCTests.FavoritesLines)
        Lines.Add(String.Join(vbTab, {"Site", "", "", "North", "Off", "00.000000N", "000.000000W", "0.0", "AUTO", "Standard", "Wide", "Circle", "Off", "400", "Manual", "8", "Off", "Srch", "Global"}))
        Lines.Add(String.Join(vbTab, {"T-Group", "", "", "Police", "Off", "00.000000N", "000.000000W", "0.0", "Circle", "Off"}))
        Lines.Add(String.Join(vbTab, {"TGID", "", "", "Patrol", "Off", "100", "ALL", "21", "2", "0", "Off", "Auto", "Off", "On", "Off", "Off", "Any"}))
        File.WriteAllLines(FileName, Lines.Concat(More))
        Return FileName
    End Function

    ''' <summary>
    ''' The grids hold only the selected node's branch: the records beside it and beside each of its
    ''' parents, and those under it; an empty list selected shows no systems.
    ''' </summary>
    <Fact>
    Public Sub EachGridHoldsOnlyTheSelectedNodesBranch()
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(MetroFile(String.Join(vbTab, {"F-List", "Empty", "", "Off", "On", "Off", "Off"})))
        Try
            Dim Tree As MyTreeView_C = Find(Of MyTreeView_C)(Editor, "TreeView101")
            Tree.SelectedNode = Tree.Nodes(0).Nodes(1).Nodes(1).Nodes(0)
            Assert.Equal({"County Fire", "Metro"}, TableNames(Editor, "MyDataGridView_C_TP1_1"))
            Assert.Equal({"Police"}, TableNames(Editor, "MyDataGridView_C_TP4_1"))
            Assert.Equal({"North"}, TableNames(Editor, "MyDataGridView_C_TP5_1"))
            Tree.SelectedNode = Tree.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
            Assert.Equal({"Dispatch"}, TableNames(Editor, "MyDataGridView_C_TP4_1"))
            Assert.Equal({"Main"}, TableNames(Editor, "MyDataGridView_C_TP15_1"))
            Assert.Empty(TableNames(Editor, "MyDataGridView_C_TP5_1"))
            Assert.Empty(TableNames(Editor, "MyDataGridView_C_TP14_1"))
            Tree.SelectedNode = Tree.Nodes(1)
            Assert.Empty(TableNames(Editor, "MyDataGridView_C_TP1_1"))
            Assert.Empty(TableNames(Editor, "MyDataGridView_C_TP4_1"))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' An alert tone cell clicked again once it is current opens its dialog and no text box:
    ''' Cancel leaves the record as it was, and OK puts the pick into its two fields.
    ''' </summary>
    <Fact>
    Public Sub AnAlertToneCellClickedAgainTakesOnlyTheDialogsPick()
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(MetroFile())
        Try
            Dim Channel As TreeNode = Find(Of MyTreeView_C)(Editor, "TreeView101").Nodes(0).Nodes(0).Nodes(0).Nodes(0)
            Find(Of MyTreeView_C)(Editor, "TreeView101").SelectedNode = Channel
            Dim Grid As DataGridView = Find(Of DataGridView)(Editor, "MyDataGridView_C_TP15_1")
            For Each Answer As String() In {({"3", "OK"}), ({"5", "Cancel"}), ({"7", "OK"})}
                Using Answerer As New Timer With {.Interval = 100}
                    AddHandler Answerer.Tick, Sub()
                                                  For Each Dialog As FrmEmergAlert_C_D In Application.OpenForms.OfType(Of FrmEmergAlert_C_D).Where(Function(f) f.Visible).ToList
                                                      Dialog.ComboBox1.SelectedItem = Answer(0)
                                                      Dialog.DialogResult = If(Answer(1) = "OK", DialogResult.OK, DialogResult.Cancel)
                                                  Next
                                              End Sub
                    Answerer.Start()
                    ClickCell(Grid, "AlertTone", MouseButtons.Left)
                End Using
                Assert.False(Grid.IsCurrentCellInEditMode)
            Next
            Grid.CurrentCell = Grid.Rows(0).Cells("Name")
            CType(Grid.DataSource, BindingSource).EndEdit()
            Assert.Equal({"7", "Auto"}, Channel.Tag.ToString.Split(vbTab(0)).Skip(12).Take(2))
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>A click of Button on a cell of the first row, as the grid gets it from the mouse.</summary>
    Private Shared Sub ClickCell(Grid As DataGridView, Column As String, Button As MouseButtons)
        Dim Cell As Drawing.Rectangle = Grid.GetCellDisplayRectangle(Grid.Columns(Column).Index, 0, False)
        For Each Handler As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(Control).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {New MouseEventArgs(Button, 1, Cell.X + 5, Cell.Y + 5, 0)})
        Next
    End Sub

    ''' <summary>
    ''' Conventional channels sit in the second Channels grid and talk groups in the first. A
    ''' channel's audio option is picked in its dialog, shown readable and kept in its record, and a
    ''' right click there opens only the grid menu, whose Cut gives All (empty); a talk group's audio
    ''' type opens no dialog, and Cut gives it ALL.
    ''' </summary>
    <Fact>
    Public Sub OnlyAConventionalChannelsAudioTypeTakesTheDialogsTone()
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(MetroFile())
        Try
            Dim Tree As MyTreeView_C = Find(Of MyTreeView_C)(Editor, "TreeView101")
            Dim Channel As TreeNode = Tree.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
            Dim TalkGroup As TreeNode = Tree.Nodes(0).Nodes(1).Nodes(1).Nodes(0)
            Dim Dialogs As New HashSet(Of Form)
            Using Answerer As New Timer With {.Interval = 100}
                AddHandler Answerer.Tick, Sub()
                                              For Each Dialog As FrmAudioOption_C In Application.OpenForms.OfType(Of FrmAudioOption_C).Where(Function(f) f.Visible AndAlso Dialogs.Add(f)).ToList
                                                  Dialog.ComboBox1.SelectedIndex = 1
                                                  Dialog.ComboBox2.SelectedItem = "CTCSS 71.9Hz"
                                                  Dialog.DialogResult = DialogResult.OK
                                              Next
                                          End Sub
                Answerer.Start()
                For Each Node As TreeNode In {Channel, TalkGroup}
                    Tree.SelectedNode = Node
                    Dim Grid As DataGridView = Find(Of DataGridView)(Editor, If(Node Is Channel, "MyDataGridView_C_TP15_1", "MyDataGridView_C_TP14_1"))
                    Dim Field As Integer = If(Node Is Channel, 7, 6)
                    ClickCell(Grid, "AudioType", MouseButtons.Left)
                    CType(Grid.DataSource, BindingSource).EndEdit()
                    Assert.Equal(If(Node Is Channel, "CTCSS 71.9Hz", "ALL"), Grid.Rows(0).Cells("AudioType").FormattedValue)
                    Assert.Equal(If(Node Is Channel, "TONE=C71.9", "ALL"), Node.Tag.ToString.Split(vbTab(0))(Field))
                    ClickCell(Grid, "AudioType", MouseButtons.Right)
                    ExitAndEditorsTests.MenuItem(Editor, "CutToolStripMenuItem").PerformClick()
                    CType(Grid.DataSource, BindingSource).EndEdit()
                    Assert.Equal(If(Node Is Channel, String.Empty, "ALL"), Node.Tag.ToString.Split(vbTab(0))(Field))
                Next
            End Using
            Assert.Equal(1, Dialogs.Count)
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>With the node selected, right-clicks the column's first cell in the grid and clicks the grid menu's item.</summary>
    Private Shared Function UseGridMenu(Editor As DynamicDatabase_C, Node As TreeNode, GridName As String, Column As String, Item As String) As DataGridView
        Find(Of MyTreeView_C)(Editor, "TreeView101").SelectedNode = Node
        Dim Grid As DataGridView = Find(Of DataGridView)(Editor, GridName)
        Grid.CurrentCell = Grid.Rows(0).Cells(Column)
        ClickCell(Grid, Column, MouseButtons.Right)
        ExitAndEditorsTests.MenuItem(Editor, Item).PerformClick()
        Return Grid
    End Function

    ''' <summary>
    ''' The grid menu's Cut and Paste leave a record's fields in the file's forms: a service type by
    ''' its code, a delay, hold time or digital waiting time by its number, a quick key or number tag
    ''' out of range as Off, a modulation, color code or talk group's audio type as the file spells it.
    ''' </summary>
    <Fact>
    Public Sub GridMenuCutAndPasteKeepTheFilesForms()
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(MetroFile())
        Try
            Dim Tree As MyTreeView_C = Find(Of MyTreeView_C)(Editor, "TreeView101")
            Dim Channel As TreeNode = Tree.Nodes(0).Nodes(0).Nodes(0).Nodes(0)
            Dim TalkGroup As TreeNode = Tree.Nodes(0).Nodes(1).Nodes(1).Nodes(0)
            Dim CountyFire As TreeNode = Tree.Nodes(0).Nodes(0)
            Dim Site As TreeNode = Tree.Nodes(0).Nodes(1).Nodes(0)
            Tree.SelectedNode = Site
            Dim SiteFrequency As TreeNode = Editor.AddNodeAtLevel("Freq")
            ' Node, grid, column, clipboard text (Nothing to Cut), field and the form it must hold.
            For Each Edit As Object() In {
                New Object() {Channel, "MyDataGridView_C_TP15_1", "ServiceType", "Fire Dispatch", 8, "3"},
                New Object() {Channel, "MyDataGridView_C_TP15_1", "Delay", "5 sec", 10, "5"},
                New Object() {TalkGroup, "MyDataGridView_C_TP14_1", "ServiceType", "zz", 7, "208"},
                New Object() {TalkGroup, "MyDataGridView_C_TP14_1", "Delay", Nothing, 8, "2"},
                New Object() {CountyFire, "MyDataGridView_C_TP1_1", "HoldTime", "12 Sec.", 9, "12"},
                New Object() {CountyFire, "MyDataGridView_C_TP1_1", "QuickKey", "100", 7, "Off"},
                New Object() {CountyFire, "MyDataGridView_C_TP1_1", "NumberTag", Nothing, 8, "Off"},
                New Object() {CountyFire, "MyDataGridView_C_TP1_1", "DigitalWaitingTime", "500", 12, "500"},
                New Object() {Site, "MyDataGridView_C_TP5_1", "Modulation", Nothing, 8, "AUTO"},
                New Object() {SiteFrequency, "MyDataGridView_C_TP9_1", "ColorCode", "x", 7, "Srch"},
                New Object() {TalkGroup, "MyDataGridView_C_TP14_1", "AudioType", "digital", 6, "DIGITAL"}}
                If Edit(3) IsNot Nothing Then Clipboard.SetDataObject(Edit(3), False)
                Dim Grid As DataGridView = UseGridMenu(Editor, CType(Edit(0), TreeNode), CStr(Edit(1)), CStr(Edit(2)), If(Edit(3) Is Nothing, "CutToolStripMenuItem", "PasteToolStripMenuItem"))
                CType(Grid.DataSource, BindingSource).EndEdit()
                Assert.Equal(Edit(5), CType(Edit(0), TreeNode).Tag.ToString.Split(vbTab(0))(CInt(Edit(4))))
            Next
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' Sort Ascending on a column of the Systems or Unit IDs grid orders the nodes and the rows by
    ''' that column's field, a number by its value.
    ''' </summary>
    <Fact>
    Public Sub SortOrdersSystemsAndUnitIDsByTheClickedColumn()
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(MetroFile(
            String.Join(vbTab, {"UnitIds", "", "", "Adam", "30", "Off", "Auto", "Off", "On"}),
            String.Join(vbTab, {"UnitIds", "", "", "Chief", "7", "Off", "Auto", "Off", "On"}),
            String.Join(vbTab, {"Conventional", "", "", "Alpha", "Off", "", "Conventional", "10", "Off", "0", "Off", "Off", "400", "Manual", "8"}),
            String.Join(vbTab, {"Conventional", "", "", "Beta", "Off", "", "Conventional", "9", "Off", "0", "Off", "Off", "400", "Manual", "8"})))
        Try
            Dim Tree As MyTreeView_C = Find(Of MyTreeView_C)(Editor, "TreeView101")
            ' Selected node, grid, column, and two names in the order ascending gives them.
            For Each Sort As Object() In {
                New Object() {Tree.Nodes(0), "MyDataGridView_C_TP1_1", "QuickKey", New String() {"Beta", "Alpha"}},
                New Object() {Tree.Nodes(0).Nodes(1).Nodes(1), "MyDataGridView_C_TP6_1", "UnitID", New String() {"Chief", "Adam"}}}
                Dim Node As TreeNode = CType(Sort(0), TreeNode)
                Dim Names As String() = CType(Sort(3), String())
                UseGridMenu(Editor, Node, CStr(Sort(1)), CStr(Sort(2)), "SortAscendingToolStripMenuItem")
                Assert.Equal(Names, Node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).Where(Function(n) Names.Contains(n)))
                Assert.Equal(Names, TableNames(Editor, CStr(Sort(1))).Where(Function(n) Names.Contains(n)))
            Next
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

    ''' <summary>
    ''' Export / Print gives each list, system and group its own quick key, and a RadioReference
    ''' group no filter read from its stamp line.
    ''' </summary>
    <Fact>
    Public Sub TheReportPrintsEachNodesOwnQuickKeyAndFilter()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        Dim Lines As New List(Of String)(DatabaseCTests.FavoritesLines)
        Lines(2) = Lines(2).Replace("County" & vbTab & vbTab & "Off" & vbTab & "On" & vbTab & "Off", "County" & vbTab & vbTab & "Off" & vbTab & "On" & vbTab & "3")
        Lines(3) = Lines(3).Replace("Conventional" & vbTab & "Off" & vbTab & "Off" & vbTab & "0", "Conventional" & vbTab & "7" & vbTab & "Off" & vbTab & "0")
        Lines(4) = Lines(4).Replace("Circle" & vbTab & "Off" & vbTab & "Global", "Circle" & vbTab & "4" & vbTab & "Global")
        Lines.Add(String.Join(vbTab, {"T-Group", "", "", "Police", "Off", "00.000000N", "000.000000W", "0.0", "Circle", "Off"}))
        Lines.Add(String.Join(vbTab, {"F-List", "Marina", "", "Off", "On", "5", "Off"}))
        File.WriteAllLines(FileName, Lines)
        Dim Editor As DynamicDatabase_C = DatabaseCTests.OpenEditor(FileName)
        Try
            Dim Police As TreeNode = Find(Of MyTreeView_C)(Editor, "TreeView101").Nodes(0).Nodes(1).Nodes(0)
            GetType(FrmMain).Assembly.GetType("RRDBChangesCommonRoutines").GetMethod("AppendRRNode").Invoke(Nothing, {Police, "RR=3,tgid=9"})
            Dim Report As String = DatabaseDTests.TempFile("Report.html")
            Answering(Report, Sub() ExitAndEditorsTests.MenuItem(Editor, "ExportMenuItem").PerformClick())
            Dim Html As String = File.ReadAllText(Report).Replace(vbCrLf, String.Empty)
            Assert.Contains("<td class='td2'>3</td><td></td><td colspan='7'>County</td>", Html)
            Assert.Contains("<td class='td2'>5</td><td></td><td colspan='7'>Marina</td>", Html)
            Assert.Contains("<td>7</td><td></td><td colspan='4'>County Fire</td>", Html)
            Assert.Contains("<td>4</td><td></td><td>Dispatch</td>", Html)
            Assert.Contains("Global", Html)
            Assert.DoesNotContain("RDB", Html)
        Finally
            DatabaseCTests.Close(Editor)
        End Try
    End Sub

End Class
