Option Compare Text

Imports System.IO

Partial Public Class DynamicDatabase_C

    Private RowChangedBusy As Boolean

    Private Sub DynamicDatabase_C_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        AddHandler SplitContainer1.Panel1.Resize, AddressOf SplitContainer1_Panel1_Resize
    End Sub

#Region "File menu"

    ''' <summary>Starts an empty favorites file with one favorites list.</summary>
    Public Sub NewFavorites()
        If CloseDBFile() Then Exit Sub
        SetupMisc()
        DBFile_C = String.Empty
        TreeView101.Nodes.Add(AddNodeFList(GetNewNodeName_C("Favorites List")))
        DBOpen = True
        Label2.Visible = False
        DBHashCode = GetDBHashCode_C()
        UpdateCaption()
        fMain.StatusBarDatabase()
    End Sub

    Public Sub OpenFavorites(ByVal FileName As String)
        If CloseDBFile() Then Exit Sub
        DatabaseOpen(FileName)
    End Sub

    Public Sub SaveFavorites(ByVal FileName As String)
        FinishEdits()
        File.WriteAllText(FileName, GetFavoritesText)
        DBFile_C = FileName
        DBHashCode = GetDBHashCode_C()
        UpdateCaption()
        AddToMRU_C(FileName)
        fMain.StatusBarDatabase()
    End Sub

    Private Sub NewMenuItem_Click(sender As Object, e As EventArgs) Handles NewMenuItem.Click
        NewFavorites()
    End Sub

    Private Sub OpenMenuItem_Click(sender As Object, e As EventArgs) Handles OpenMenuItem.Click
        Using d As New OpenFileDialog With {.Filter = "Favorites (*.hpd)|*.hpd|All files (*.*)|*.*"}
            If d.ShowDialog(Me) = DialogResult.OK Then OpenFavorites(d.FileName)
        End Using
    End Sub

    Private Sub SaveMenuItem_Click(sender As Object, e As EventArgs) Handles SaveMenuItem.Click
        If Not DBOpen Then Exit Sub
        If DBFile_C = String.Empty Then
            SaveAsMenuItem_Click(sender, e)
        Else
            SaveFavorites(DBFile_C)
        End If
    End Sub

    Private Sub SaveAsMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsMenuItem.Click
        If Not DBOpen Then Exit Sub
        Using d As New SaveFileDialog With {.Filter = "Favorites (*.hpd)|*.hpd|All files (*.*)|*.*", .FileName = Path.GetFileName(DBFile_C)}
            If d.ShowDialog(Me) = DialogResult.OK Then SaveFavorites(d.FileName)
        End Using
    End Sub

    Private Sub CloseMenuItem_Click(sender As Object, e As EventArgs) Handles CloseMenuItem.Click
        If Not CloseDBFile() Then DBFile_C = String.Empty
    End Sub

    Private Sub ExitMenuItem_Click(sender As Object, e As EventArgs) Handles ExitMenuItem.Click
        Close()
    End Sub

    ''' <summary>The recent files: each item keeps its file in Tag (SetMRUMenu_C).</summary>
    Private Sub MRUMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click, ToolStripMenuItem2.Click,
        ToolStripMenuItem3.Click, ToolStripMenuItem4.Click, ToolStripMenuItem5.Click
        Dim FileName As String = CStr(CType(sender, ToolStripMenuItem).Tag)
        If Not String.IsNullOrEmpty(FileName) Then OpenFavorites(FileName)
    End Sub

#End Region

#Region "Tree"

    ''' <summary>
    ''' Adds a node of the type given at its level, under the selected node or its ancestor one
    ''' level up: a favorites list (0), a system (1), a department or site (2), a channel (3). The
    ''' parent's type decides which record fits; a parent it does not fit gets nothing.
    ''' </summary>
    Public Function AddNodeAtLevel(ByVal Kind As String) As TreeNode
        If Not DBOpen Then Return Nothing
        Dim Level As Integer = Array.IndexOf({"Fav", "Sys", "Dep", "Freq"}, Kind)
        If Kind = "Site" Then Level = 2
        If Kind = "TGID" OrElse Kind = "UID" Then Level = 3
        Dim Parent As TreeNode = TreeView101.SelectedNode
        Do While Parent IsNot Nothing AndAlso Parent.Level > Level - 1
            Parent = Parent.Parent
        Loop
        If Level > 0 AndAlso (Parent Is Nothing OrElse Parent.Level <> Level - 1) Then Return Nothing
        Dim ParentType As String = RecordType(Parent)
        Dim Node As TreeNode = Nothing
        Select Case Kind
            Case "Fav" : Node = AddNodeFList(GetNewNodeName_C("Favorites List"))
            Case "Sys" : Node = NewDefaultNode(GetSystemConvDefaults_C, 3, "New System")
            Case "Dep"
                If ParentType = "Conventional" Then Node = NewDefaultNode(GetCGroupDefaults_C, 3, "New Department")
                If ParentType = "Trunk" Then Node = AddNodeTGroup("New Department", String.Empty, String.Empty, String.Empty)
            Case "Site" : If ParentType = "Trunk" Then Node = NewDefaultNode(GetSiteDefaults_C, 3, "New Site")
            Case "Freq"
                If ParentType = "C-Group" Then Node = AddNodeCFreq("New Channel", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                If ParentType = "Site" Then Node = AddNodeTFreq(String.Empty, String.Empty, String.Empty, String.Empty)
            Case "TGID" : If ParentType = "T-Group" Then Node = AddNodeTGID("New Channel", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
            Case "UID" : If ParentType = "T-Group" Then Node = AddNodeUID("New Unit ID", String.Empty)
        End Select
        If Node Is Nothing Then Return Nothing
        If Parent Is Nothing Then TreeView101.Nodes.Add(Node) Else Parent.Nodes.Add(Node)
        TreeView101.SelectedNode = Node
        Node.EnsureVisible()
        UpdateCaption()
        Return Node
    End Function

    Private Sub AddFav_Click(sender As Object, e As EventArgs) Handles AddMenuItemFavLevel0.Click, ToolStripMenuItemFavLevel0.Click
        AddNodeAtLevel("Fav")
    End Sub

    Private Sub AddSys_Click(sender As Object, e As EventArgs) Handles AddMenuItemSysLevel1.Click, ToolStripMenuItemSysLevel1.Click
        AddNodeAtLevel("Sys")
    End Sub

    Private Sub AddDep_Click(sender As Object, e As EventArgs) Handles AddMenuItemDepLevel2.Click, ToolStripMenuItemDepLevel2.Click
        AddNodeAtLevel("Dep")
    End Sub

    Private Sub AddSite_Click(sender As Object, e As EventArgs) Handles AddMenuItemSiteLevel2.Click, ToolStripMenuItemSiteLevel2.Click
        AddNodeAtLevel("Site")
    End Sub

    Private Sub AddFreq_Click(sender As Object, e As EventArgs) Handles AddMenuItemFreqLevel3.Click, ToolStripMenuItemFreqLevel3.Click
        AddNodeAtLevel("Freq")
    End Sub

    Private Sub AddTGID_Click(sender As Object, e As EventArgs) Handles AddMenuItemTGIDLevel3.Click, ToolStripMenuItemTGIDLevel3.Click
        AddNodeAtLevel("TGID")
    End Sub

    Private Sub AddUID_Click(sender As Object, e As EventArgs) Handles AddMenuItemUIDLevel3.Click, ToolStripMenuItemUIDLevel3.Click
        AddNodeAtLevel("UID")
    End Sub

    Private Sub DeleteNodesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteNodesToolStripMenuItem.Click, DeleteMenuItem.Click
        DeleteNodes(True)
    End Sub

    Private Sub ExpandNodesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpandNodesToolStripMenuItem.Click, ExpandTreeMenuItem.Click
        TreeView101.ExpandAll()
    End Sub

    Private Sub CollapseNodesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollapseNodesToolStripMenuItem.Click, CollapseTreeMenuItem.Click
        TreeView101.CollapseAll()
    End Sub

    Private Sub ExpandChildNodesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpandChildNodesToolStripMenuItem.Click
        If TreeView101.SelectedNode IsNot Nothing Then TreeView101.SelectedNode.ExpandAll()
    End Sub

    Private Sub CollapseChildNodesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollapseChildNodesToolStripMenuItem.Click
        If TreeView101.SelectedNode IsNot Nothing Then TreeView101.SelectedNode.Collapse(False)
    End Sub

#End Region

    ''' <summary>
    ''' An edited grid row goes back into the record of its node, whose hash it keeps, and the
    ''' caption shows the file changed.
    ''' </summary>
    Private Sub AnyTable_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles DtSystems.RowChanged, DtDepartments.RowChanged,
        DtSites.RowChanged, DtUnitIDs.RowChanged, DtConvFreqs.RowChanged, DtTrunkingFreqs.RowChanged, DtTGIDChannels.RowChanged
        If RowChangedBusy OrElse e.Action <> DataRowAction.Change Then Exit Sub
        Dim Node As TreeNode = General.FindNodeByHashCode(TreeView101.Nodes, CStr(e.Row("NodeHashCode")))
        If Node Is Nothing Then Exit Sub
        Dim f() As String = RecordFields(Node)
        For Each Field As Object() In LookupTable(f(0), String.Empty)
            If Not e.Row.Table.Columns.Contains(CStr(Field(5))) OrElse CInt(Field(1)) >= f.Length Then Continue For
            Dim Value As String = If(CStr(Field(5)) = "Frequency", FormatFreq2_C(e.Row(CStr(Field(5))).ToString), e.Row(CStr(Field(5))).ToString)
            Dim Values() As String = If(PairColumns.Contains(CStr(Field(5))), Value.Split(","c), {Value})
            Array.Copy(Values, 0, f, CInt(Field(1)), Math.Min(Values.Length, f.Length - CInt(Field(1))))
        Next
        Dim Lines() As String = Node.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)
        Lines(0) = String.Join(vbTab, f)
        Dim Updated As TreeNode = NewNode(String.Join(vbCrLf, Lines))
        Node.Tag = Updated.Tag
        Node.Text = Updated.Text
        UpdateCaption()
    End Sub

    Private Sub ImportRRMenuItem_Click(sender As Object, e As EventArgs) Handles ImportRRMenuItem.Click
        If Main.FrmImportRR1 Is Nothing OrElse Main.FrmImportRR1.IsDisposed Then Main.FrmImportRR1 = New FrmImportRR_A_B_C_D
        Main.FrmImportRR1.Show(Me)
        Main.FrmImportRR1.Activate()
    End Sub

End Class
