Option Compare Text

Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The tree's and the grids' context menus and the Utilities and Import items. Copied nodes go
''' to the clipboard as the records of a favorites file, each node before its children; pasting
''' puts them under the node of the level above theirs, when its type takes them.
''' </summary>
Partial Public Class DynamicDatabase_C

    Private Shared Function RecordLevel(ByVal Type As String) As Integer
        If SystemTypes.Contains(Type) Then Return 1
        If GroupTypes.Contains(Type) Then Return 2
        If ChannelTypes.Contains(Type) Then Return 3
        Return 0
    End Function

    ''' <summary>The selected nodes in the tree's order.</summary>
    Private Function SelectedNodesInTreeOrder() As List(Of TreeNode)
        Dim Found As New List(Of TreeNode)
        Dim Walk As Action(Of TreeNodeCollection) = Nothing
        Walk = Sub(Nodes As TreeNodeCollection)
                   For Each Node As TreeNode In Nodes
                       If TreeView101.SelectedNodes.Contains(Node) Then Found.Add(Node)
                       Walk(Node.Nodes)
                   Next
               End Sub
        Walk(TreeView101.Nodes)
        Return Found
    End Function

#Region "Tree"

    ''' <summary>Puts the selected nodes, with the nodes under them, on the clipboard.</summary>
    Public Sub CopyNodes()
        Dim Lines As New List(Of String)
        Dim Walk As Action(Of TreeNode) = Nothing
        Walk = Sub(Node As TreeNode)
                   Lines.Add(Node.Tag.ToString)
                   For Each Child As TreeNode In Node.Nodes
                       Walk(Child)
                   Next
               End Sub
        Dim Selected As List(Of TreeNode) = SelectedNodesInTreeOrder()
        For Each Node As TreeNode In Selected
            Dim Ancestor As TreeNode = Node.Parent
            Do While Ancestor IsNot Nothing AndAlso Not Selected.Contains(Ancestor)
                Ancestor = Ancestor.Parent
            Loop
            If Ancestor Is Nothing Then Walk(Node)
        Next
        If Lines.Count > 0 Then Clipboard.SetDataObject(String.Join(vbCrLf, Lines), True)
    End Sub

    ''' <summary>
    ''' Adds the records on the clipboard under the selected node or its ancestor one level above
    ''' the first record. Returns False, adding nothing, when a record at that level does not fit there.
    ''' </summary>
    Public Function PasteNodes() As Boolean
        If Not DBOpen OrElse Not Clipboard.ContainsText Then Return False
        Dim Records As New List(Of String)
        ' A line of another type (the RadioReference stamp, a band plan, a fleet map, an area) stays with the record above it.
        For Each Line As String In Clipboard.GetText.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim Type As String = Line.Split(vbTab(0))(0)
            If Records.Count > 0 AndAlso Type <> "F-List" AndAlso RecordLevel(Type) = 0 Then Records(Records.Count - 1) &= vbCrLf & Line Else Records.Add(Line)
        Next
        If Records.Count = 0 Then Return False
        Dim Level As Integer = RecordLevel(Records(0).Split(vbTab(0))(0))
        Dim Parent As TreeNode = TreeView101.SelectedNode
        Do While Parent IsNot Nothing AndAlso Parent.Level > Level - 1
            Parent = Parent.Parent
        Loop
        If Level > 0 AndAlso (Parent Is Nothing OrElse Parent.Level <> Level - 1) Then Return False
        Dim Fits As String() = Nothing
        If Not ChildTypes.TryGetValue(RecordType(Parent), Fits) Then Return False
        For Each Record As String In Records
            Dim Type As String = Record.Split(vbTab(0))(0)
            If RecordLevel(Type) = Level AndAlso Not Fits.Contains(Type) Then Return False
            If RecordLevel(Type) < Level Then Return False
        Next
        AdddNodes(If(Parent Is Nothing, TreeView101.Nodes, Parent.Nodes), Records)
        UpdateGrid(If(Parent, TreeView101.SelectedNode))
        UpdateCaption()
        Return True
    End Function

    Private Sub CopyNodes_Click(sender As Object, e As EventArgs) Handles CopyNodesToolStripMenuItem.Click, CopyMenuItem.Click
        CopyNodes()
    End Sub

    Private Sub PasteNodes_Click(sender As Object, e As EventArgs) Handles PasteNodesToolStripMenuItem.Click, PasteMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        If Not PasteNodes() Then Message(Me, "The Copied Nodes Do Not Fit Under The Selected Node", False)
    End Sub

    ''' <summary>
    ''' Gives each selected node, in the tree's order, the name NewName makes of its name and its
    ''' place among them. A trunk frequency has no name and keeps its own.
    ''' </summary>
    Public Sub RenameSelectedNodes(ByVal NewName As Func(Of String, Integer, String))
        Dim Place As Integer = 0
        For Each Node As TreeNode In SelectedNodesInTreeOrder()
            If RecordType(Node) = "T-Freq" Then Continue For
            SetNodeTag(Node, ReplaceArray_C(Node.Tag.ToString, If(RecordType(Node) = "F-List", 1, 3), NewName(Node.Text, Place)))
            Place += 1
        Next
        UpdateGrid(TreeView101.SelectedNode)
        UpdateCaption()
    End Sub

    ''' <summary>
    ''' Renames every node in Nodes and below with the name Change makes of its name and, for a
    ''' conventional channel, its frequency; Nothing leaves a name (FrmUpdateTextTags_A_B).
    ''' A trunk frequency has no name. Returns how many names changed.
    ''' </summary>
    Public Function UpdateNames(ByVal Nodes As TreeNodeCollection, ByVal Change As Func(Of String, String, String)) As Integer
        Dim Count As Integer
        For Each Node As TreeNode In Nodes
            Dim f() As String = RecordFields(Node)
            Dim Index As Integer = If(f(0) = "F-List", 1, 3)
            If f(0) <> "T-Freq" AndAlso f.Length > Index Then
                Dim Name As String = Change(f(Index), If(f(0) = "C-Freq" AndAlso f.Length > 5, FormatFreq1_C(f(5)), String.Empty))
                If Name IsNot Nothing AndAlso Not String.Equals(Name, f(Index), StringComparison.Ordinal) Then
                    SetRecordField(Node, Index, General.LimitTextTagsLength(Name))
                    Count += 1
                End If
            End If
            Count += UpdateNames(Node.Nodes, Change)
        Next
        If Count > 0 Then UpdateGrid(TreeView101.SelectedNode)
        Return Count
    End Function

    ''' <summary>
    ''' Names the selected nodes as a series from the first one's name: its trailing number
    ''' counts up with its width kept ("Unit 09", "Unit 10"); a name with no number starts at 1.
    ''' </summary>
    Private Sub FillSeriesContextMenuStrip1_Click(sender As Object, e As EventArgs) Handles FillSeriesContextMenuStrip1.Click
        Dim Nodes As List(Of TreeNode) = SelectedNodesInTreeOrder().Where(Function(n) RecordType(n) <> "T-Freq").ToList
        If Nodes.Count = 0 Then Exit Sub
        Dim First As String = Nodes(0).Text.TrimEnd
        Dim Number As Match = Regex.Match(First, "[0-9]+$")
        Dim Start As Integer = 1
        If Not Number.Success OrElse Not Integer.TryParse(Number.Value, Start) Then Start = 1
        Dim Width As Integer = If(Number.Success, Number.Length, 1)
        Dim Prefix As String = First.Substring(0, First.Length - Number.Length)
        RenameSelectedNodes(Function(Name, Place) General.LimitTextTagsLength(Prefix & CStr(Start + Place).PadLeft(Width, "0"c)))
    End Sub

    Private Sub AbcDefContextMenuStrip1_Click(sender As Object, e As EventArgs) Handles AbcDefContextMenuStrip1.Click
        RenameSelectedNodes(Function(Name, Place) StrConv(Name, VbStrConv.ProperCase))
    End Sub

    Private Sub ABCDEFContextMenuStrip2_Click(sender As Object, e As EventArgs) Handles ABCDEFContextMenuStrip2.Click
        RenameSelectedNodes(Function(Name, Place) Name.ToUpper)
    End Sub

    Private Sub abcdefContextMenuStrip3_Click(sender As Object, e As EventArgs) Handles abcdefContextMenuStrip3.Click
        RenameSelectedNodes(Function(Name, Place) Name.ToLower)
    End Sub

    ''' <summary>Selecting a node shows the records under it in their grid.</summary>
    Private Sub TreeView101_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView101.AfterSelect
        UpdateGrid(e.Node)
    End Sub

    ''' <summary>Sorts the nodes under the selected node (the favorites lists when none is) by name.</summary>
    Private Sub SortMenuItem_Click(sender As Object, e As EventArgs) Handles SortMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        Dim Parent As TreeNode = TreeView101.SelectedNode
        Dim Nodes As TreeNodeCollection = If(Parent Is Nothing, TreeView101.Nodes, Parent.Nodes)
        Dim Sorted As List(Of TreeNode) = Nodes.Cast(Of TreeNode).ToList
        Sorted.Sort(New TreeViewSortCustom2_C(Sorted, "Name", System.ComponentModel.ListSortDirection.Ascending))
        TreeView101.BeginUpdate()
        Nodes.Clear()
        Nodes.AddRange(Sorted.ToArray)
        TreeView101.EndUpdate()
        UpdateGrid(Parent)
        UpdateCaption()
    End Sub

#End Region

#Region "Grids"

    ''' <summary>RRDB Changes on a system row compares that system with RadioReference.</summary>
    Private Sub MyDataGridView_C_TP1_1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles MyDataGridView_C_TP1_1.CellContentClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf MyDataGridView_C_TP1_1.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewButtonCell Then Exit Sub
        TreeView101.SelectedNode = General.FindNodeByHashCode(TreeView101.Nodes, CStr(MyDataGridView_C_TP1_1.Rows(e.RowIndex).Cells("NodeHashCode").Value))
        CallFrmRRDBChanges(Me)
    End Sub

    ''' <summary>A right click on a row opens the grid menu, whose items act on this grid and column.</summary>
    Private Sub Grid_MouseDown(sender As Object, e As MouseEventArgs) Handles MyDataGridView_C_TP1_1.MouseDown, MyDataGridView_C_TP4_1.MouseDown,
        MyDataGridView_C_TP5_1.MouseDown, MyDataGridView_C_TP6_1.MouseDown, MyDataGridView_C_TP9_1.MouseDown, MyDataGridView_C_TP14_1.MouseDown,
        MyDataGridView_C_TP15_1.MouseDown
        Dim Grid As MyDataGridView_C = CType(sender, MyDataGridView_C)
        Dim HitTestInfo As DataGridView.HitTestInfo = Grid.HitTest(e.X, e.Y)
        If e.Button <> MouseButtons.Right OrElse HitTestInfo.RowIndex = -1 Then Exit Sub
        ContextMenuStrip2.Tag = Grid
        ToolStripSeparator13.Tag = HitTestInfo.ColumnIndex
        ContextMenuStrip2.Show(Grid, e.Location)
    End Sub

    ''' <summary>A grid menu item ends the cell's edit, then acts on the column's selected cells.</summary>
    Private Sub GridMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click, CopyToolStripMenuItem.Click, PasteToolStripMenuItem.Click,
        FillDownToolStripMenuItem.Click, FillSeriesToolStripMenuItem.Click, AbcDefToolStripMenuItem1.Click, ABCDEFToolStripMenuItem2.Click, abcdefToolStripMenuItem3.Click
        Dim Actions As New Dictionary(Of Object, String) From {{CutToolStripMenuItem, "Cut"}, {CopyToolStripMenuItem, "Copy"}, {PasteToolStripMenuItem, "Paste"},
            {FillDownToolStripMenuItem, "Fill Down"}, {FillSeriesToolStripMenuItem, "Fill Series"}, {AbcDefToolStripMenuItem1, "Proper Case"},
            {ABCDEFToolStripMenuItem2, "Upper Case"}, {abcdefToolStripMenuItem3, "Lower Case"}}
        FinishEdits()
        CommonContextMenuItem(Actions(sender))
    End Sub

    Private Sub SortAscendingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SortAscendingToolStripMenuItem.Click
        SortColumn(System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub SortDescendingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SortDescendingToolStripMenuItem.Click
        SortColumn(System.ComponentModel.ListSortDirection.Descending)
    End Sub

#End Region

#Region "Utilities and imports"

    Private Sub FindReplaceMenuItem_Click(sender As Object, e As EventArgs) Handles FindReplaceMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        If FrmFindReplace1 IsNot Nothing AndAlso Not FrmFindReplace1.IsDisposed Then FrmFindReplace1.Close()
        FrmFindReplace1 = New FrmFindReplace
        FrmFindReplace1.Show(Me)
    End Sub

    ''' <summary>
    ''' The nodes Find &amp; Replace searches, in the tree's order: all (Scope 0), or the list or
    ''' system at Scope in the list that GetDatabaseSystemsWithSystemName fills, with the nodes
    ''' under it.
    ''' </summary>
    Public Function FindReplaceNodes(ByVal Scope As Integer) As List(Of TreeNode)
        Dim Scopes As New List(Of TreeNode)
        For Each List As TreeNode In TreeView101.Nodes
            Scopes.Add(List)
            Scopes.AddRange(List.Nodes.Cast(Of TreeNode))
        Next
        Dim Found As New List(Of TreeNode)
        Dim Walk As Action(Of TreeNode) = Nothing
        Walk = Sub(Node As TreeNode)
                   Found.Add(Node)
                   For Each Child As TreeNode In Node.Nodes
                       Walk(Child)
                   Next
               End Sub
        For Each Root As TreeNode In If(Scope > 0, Scopes.Skip(Scope - 1).Take(1), TreeView101.Nodes.Cast(Of TreeNode))
            Walk(Root)
        Next
        Return Found
    End Function

    ''' <summary>The captions of a record type's fields, the parameters Find &amp; Replace offers.</summary>
    Public Function FindReplaceFields(ByVal Type As String) As String()
        Return LookupTable(Type, String.Empty).Cast(Of Object()).Select(Function(Field) CStr(Field(0))).ToArray
    End Function

    Private Function FindReplaceFieldIndex(ByVal Node As TreeNode, ByVal Caption As String) As Integer
        Dim Field As Object() = LookupTable(RecordType(Node), String.Empty).Cast(Of Object()).FirstOrDefault(Function(f) CStr(f(0)) = Caption)
        Return If(Field Is Nothing, -1, CInt(Field(1)))
    End Function

    ''' <summary>The node's field with the caption as the grids show it; Nothing when its record has none.</summary>
    Public Function FindReplaceField(ByVal Node As TreeNode, ByVal Caption As String) As String
        Dim Index As Integer = FindReplaceFieldIndex(Node, Caption)
        Dim f() As String = RecordFields(Node)
        If Index < 0 OrElse Index >= f.Length Then Return Nothing
        Return If(Caption = "Frequency", FormatFreq1_C(f(Index)), f(Index))
    End Function

    ''' <summary>Sets the node's field with the caption, as an edited grid cell does.</summary>
    Public Sub FindReplaceField(ByVal Node As TreeNode, ByVal Caption As String, ByVal Value As String)
        Dim Index As Integer = FindReplaceFieldIndex(Node, Caption)
        If Index >= 0 Then SetRecordField(Node, Index, If(Caption = "Frequency", FormatFreq2_C(Value), Value))
    End Sub

    Private Sub UpdateTextTagsMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateTextTagsMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        If FrmUpdateTextTags1 IsNot Nothing AndAlso Not FrmUpdateTextTags1.IsDisposed Then FrmUpdateTextTags1.Close()
        FrmUpdateTextTags1 = New FrmUpdateTextTags_A_B
        FrmUpdateTextTags1.Show(Me)
    End Sub

    Private Sub FindDuplicatesMenuItem_Click(sender As Object, e As EventArgs) Handles FindDuplicatesMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        Dim Form As New FrmDuplicates_C
        Form.Show(Me)
    End Sub

    Private Sub StatisticsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatisticsToolStripMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        Dim Form As New FrmDBInfo_C
        Form.Show(Me)
    End Sub

    ''' <summary>
    ''' Writes the report of the database to an HTML file: every section, and every favorites list
    ''' and system chosen.
    ''' </summary>
    Private Sub ExportMenuItem_Click(sender As Object, e As EventArgs) Handles ExportMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        Dim Selection As New TreeView
        For Each List As TreeNode In TreeView101.Nodes
            Dim Chosen As TreeNode = Selection.Nodes.Add(List.Text)
            Chosen.Tag = CStr(List.GetHashCode)
            Chosen.Checked = True
            For Each System As TreeNode In List.Nodes
                With Chosen.Nodes.Add(System.Text)
                    .Tag = CStr(System.GetHashCode)
                    .Checked = True
                End With
            Next
        Next
        Using d As New SaveFileDialog With {.Title = "Export To HTML File", .Filter = "HTML Files (*.html)|*.html", .InitialDirectory = Path.GetDirectoryName(ImportExportPathFile)}
            If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ImportExportPathFile = d.FileName
            Try
                File.WriteAllText(d.FileName, ExportHTML(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Selection))
            Catch ex As Exception
                Message(Me, "Error Accessing File" & vbCr & vbCr & d.FileName, False)
            End Try
        End Using
    End Sub

    ''' <summary>The Sentinel database (HPDB) of the scanner's card chosen in FrmSelectScanner_C.</summary>
    Private Sub ImportSentinelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportSentinelToolStripMenuItem.Click
        Dim Drive As String = SelectScannerDrive()
        If String.IsNullOrEmpty(Drive) Then Exit Sub
        If Main.FrmImportHPDB_C1 IsNot Nothing AndAlso Not Main.FrmImportHPDB_C1.IsDisposed Then Main.FrmImportHPDB_C1.Close()
        Main.FrmImportHPDB_C1 = New FrmImportHPDB_C(Path.Combine(Drive & Path.DirectorySeparatorChar, sdRoot, "HPDB"))
        Main.FrmImportHPDB_C1.Show(Me)
        Main.FrmImportHPDB_C1.Activate()
    End Sub

    ''' <summary>The records of a favorites (hpd) or hpe file go into a new favorites list.</summary>
    Private Sub ImportFromHpeFileMenuItem_Click(sender As Object, e As EventArgs) Handles ImportFromHpeFileMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        Using d As New OpenFileDialog With {.Filter = "Sentinel (*.hpd;*.hpe)|*.hpd;*.hpe|All files (*.*)|*.*"}
            If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim Records As List(Of String) = File.ReadAllLines(d.FileName).Where(Function(l) l.Split(vbTab(0))(0) <> "F-List" AndAlso RecordLevel(l.Split(vbTab(0))(0)) > 0).ToList
            If Records.Count > 0 Then Import(2, Nothing, Records, String.Empty, String.Empty)
        End Using
        UpdateCaption()
    End Sub

#End Region

End Class
