' Drives a window that shows one tree of existing data (TreeViewPS), one of imported data
' (TreeViewRR) and a combined tree of their differences (TreeViewCombined), and applies marked
' differences back into the data. Load restores settings from Main and links the three trees;
' Closed writes the same settings back. Button3 reloads both sides under the Reloading guard.
' Button4, Button5 and Button6 apply the combined tree's Add, Delete and Replace marks, and each
' finishes by calling GetDifferences. With Option Compare Text, every string = test in this file
' ignores case, so "cin" matches "CIN".
Option Compare Text

Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Web.HttpUtility
Imports System.Runtime.CompilerServices
Imports System.Web.Services.Description
Imports System.Net.Security
Imports System.Net.Mail
Imports System.Net.Mime

Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

    Public WithEvents Label4 As DMLabel
    Public WithEvents Label8 As DMLabel
    Public WithEvents DuplicateLabel As System.Windows.Forms.Label

    Private Sub FrmRRDBChanges_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)

        Location = Main.FrmRRDBChangesLocation
        Size = Main.FrmRRDBChanges_Size
        CheckFormLocation(Me)

        ' FrmRRDBOptions is a bit mask that Closed writes back with the same bits: 1 is CheckBox4,
        ' 2 is CheckBox5 (scroll sync) and 4 is CheckBox6. A stored 5 checks CheckBox4 and
        ' CheckBox6 and leaves CheckBox5 clear.
        If (Main.FrmRRDBOptions And 1) Then CheckBox4.Checked = True Else CheckBox4.Checked = False
        If (Main.FrmRRDBOptions And 2) Then CheckBox5.Checked = True Else CheckBox5.Checked = False
        If (Main.FrmRRDBOptions And 4) Then CheckBox6.Checked = True Else CheckBox6.Checked = False
        CheckBox1.Checked = Main.RRUseDescriptionName
        ' Only a stored 0 ticks CheckBox512; every other value clears it.
        Select Case Main.RREncryptedChannels
            Case 0
                CheckBox512.Checked = True
            Case Else
                CheckBox512.Checked = False
        End Select
        CheckBox514.Checked = Main.RRImportNoEmptyGroups
        CheckBox513.Checked = Main.RRImportOnlyCCMotoP25
        ComboBox1.SelectedIndex = Main.FrmRRDBChangesTestMode
        ' A stored index of -1 falls back to the first entry.
        If ComboBox1.SelectedIndex = -1 Then ComboBox1.SelectedIndex = 0

        ' The node colours are read from the legend labels, so the trees always match the legend
        ' the user sees.
        TreeViewCombined.MissingPSColor = MissingPSLabel.BackColor
        TreeViewCombined.MissingRRDBColor = MissingRRDBLabel.BackColor
        TreeViewCombined.DifferentColor = DifferentLablel.BackColor

        TreeViewPS.DuplicateColor = DuplicateLabel.BackColor
        TreeViewRR.DuplicateColor = DuplicateLabel.BackColor

        ' Each tree is linked to both of the others, so there are six links and each pair is
        ' linked both ways.
        TreeViewPS.AddLinkedTreeView(TreeViewRR)
        TreeViewPS.AddLinkedTreeView(TreeViewCombined)
        TreeViewRR.AddLinkedTreeView(TreeViewPS)
        TreeViewRR.AddLinkedTreeView(TreeViewCombined)
        TreeViewCombined.AddLinkedTreeView(TreeViewPS)
        TreeViewCombined.AddLinkedTreeView(TreeViewRR)

        ' Setting CheckBox5.Checked above raises CheckedChanged only when the value changes. This
        ' explicit call makes the trees take the restored scroll-sync state even when it was
        ' already clear.
        CheckBox5_CheckedChanged(Nothing, Nothing)

        ' Swaps the "bin\" folder in the program path for the test folder, so "App\bin\" becomes
        ' "App\Test_RRDBChanges\". String.Replace is case-sensitive, and a path without "bin\" is
        ' left unchanged.
        _TestRRDBChangesFolder = AppDomain.CurrentDomain.BaseDirectory.Replace("bin\", "Test_RRDBChanges\")
        ' Only the existing data is loaded here. The imported side and the differences come from
        ' Button3.
        Call GetPSData1()

        ' Test mode is reset to 0 and its controls are hidden whatever value was restored above,
        ' so Closed saves 0.
        _TestMode = 0
        ComboBox1.Visible = False
        Button8.Visible = False
        DmButton1.Visible = False

        Button3.Focus()
    End Sub

    Private Sub FrmRRDBChanges_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Splits the client width into three columns separated by 16-pixel gutters. With Width
        ' 1232, the net width is 1200. PS and RR each get CInt(396) - 16 = 380, and Combined gets
        ' CInt(408) - 16 = 392. The trees then start at 16, 412 and 808.
        Dim intCombinedPct As Integer = 34
        Dim intNetWidth As Integer = Width - 32
        Dim intPSWidth As Integer = CInt(intNetWidth * 0.33) - 16
        Dim intRRWidth As Integer = CInt(intNetWidth * 0.33) - 16
        Dim intCombinedWidth As Integer = CInt(intNetWidth * (intCombinedPct / 100)) - 16

        TreeViewPS.Left = 16
        TreeViewPS.Width = intPSWidth

        TreeViewRR.Left = TreeViewPS.Right + 16
        TreeViewRR.Width = intRRWidth

        TreeViewCombined.Left = TreeViewRR.Right + 16
        TreeViewCombined.Width = intCombinedWidth

        ' Each header label is aligned to the tree below it.
        Label1.Left = TreeViewPS.Left : Label1.Width = TreeViewPS.Width
        Label2.Left = TreeViewRR.Left : Label2.Width = TreeViewRR.Width
        Label3.Left = TreeViewCombined.Left : Label3.Width = TreeViewCombined.Width

        ' Invalidate makes each tree repaint at its new width.
        TreeViewPS.Invalidate()
        TreeViewRR.Invalidate()
        TreeViewCombined.Invalidate()
    End Sub

    Private Sub FrmRRDBChanges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' Saves the window bounds, the option bits and the test mode in Main, then clears Main's
    ''' reference to this form.
    ''' </summary>
    Private Sub FrmRRDBChanges_C_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Main.FrmRRDBChangesLocation = Location
        Main.FrmRRDBChanges_Size = Size
        Main.FrmRRDBOptions = CInt(IIf(CheckBox4.Checked, 1, 0)) Or
                              CInt(IIf(CheckBox5.Checked, 2, 0)) Or
                              CInt(IIf(CheckBox6.Checked, 4, 0))
        Main.FrmRRDBChangesTestMode = _TestMode
        Main.FrmRRDBChanges1 = Nothing
    End Sub

    ''' <summary>
    ''' Guards Button3 against re-entry. Application.DoEvents inside Button3 can process another
    ''' click, or a DropDownClosed that calls Button3 again, before the first load has finished.
    ''' </summary>
    Private Reloading As Boolean

    Private Sub ComboBox1_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDownClosed
        ' Only indexes 0 and 1 rewrite the text; any other index keeps the text the combo box
        ' already shows.
        _TestMode = ComboBox1.SelectedIndex

        Select Case _TestMode
            Case 0
                ComboBox1.Text = "Normal"
            Case 1
                ComboBox1.Text = "Test File"
        End Select

        ' A new mode takes effect at once through a full reload. The Tab key then moves focus off
        ' the combo box.
        Call Button3_Click(Nothing, Nothing)
        SendKeys.Send("{TAB}")
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' BeginUpdate holds back repainting until EndUpdate, so the collapse and re-expand appear
        ' as a single redraw instead of flickering.
        TreeViewPS.BeginUpdate()
        TreeViewRR.BeginUpdate()
        TreeViewCombined.BeginUpdate()

        TreeViewPS.CollapseAll()
        TreeViewRR.CollapseAll()
        TreeViewCombined.CollapseAll()

        ExpandToLevel(TreeViewPS.Nodes, 1)
        ExpandToLevel(TreeViewRR.Nodes, 1)
        ExpandToLevel(TreeViewCombined.Nodes, 1)

        TreeViewPS.EndUpdate()
        TreeViewRR.EndUpdate()
        TreeViewCombined.EndUpdate()

        ' EnsureVisible on the first root node scrolls each non-empty tree back to its top after
        ' the re-expand.
        If TreeViewPS.Nodes.Count > 0 Then TreeViewPS.Nodes(0).EnsureVisible()
        If TreeViewRR.Nodes.Count > 0 Then TreeViewRR.Nodes(0).EnsureVisible()
        If TreeViewCombined.Nodes.Count > 0 Then TreeViewCombined.Nodes(0).EnsureVisible()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TreeViewPS.BeginUpdate()
        TreeViewRR.BeginUpdate()
        TreeViewCombined.BeginUpdate()

        TreeViewPS.CollapseAll()
        TreeViewRR.CollapseAll()
        TreeViewCombined.CollapseAll()

        ' Same as Button1, but opens the trees one level deeper.
        ExpandToLevel(TreeViewPS.Nodes, 2)
        ExpandToLevel(TreeViewRR.Nodes, 2)
        ExpandToLevel(TreeViewCombined.Nodes, 2)

        TreeViewPS.EndUpdate()
        TreeViewRR.EndUpdate()
        TreeViewCombined.EndUpdate()

        If TreeViewPS.Nodes.Count > 0 Then TreeViewPS.Nodes(0).EnsureVisible()
        If TreeViewRR.Nodes.Count > 0 Then TreeViewRR.Nodes(0).EnsureVisible()
        If TreeViewCombined.Nodes.Count > 0 Then TreeViewCombined.Nodes(0).EnsureVisible()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Returns at once if a reload is already running.
        If Reloading Then Return
        Reloading = True

        ' Any open differences window is discarded because its text would describe data that is
        ' about to be replaced.
        If FrmRTB1 IsNot Nothing Then
            FrmRTB1.Dispose()
            FrmRTB1 = Nothing
        End If

        Label3.Text = "Differences"
        Label3.Visible = True
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the new label and the wait cursor paint before the long load blocks the UI
        ' thread.
        Application.DoEvents()

        Call GetPSData1()
        Call GetRRData1()

        Me.Cursor = Cursors.Arrow
        Reloading = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim c As Char = ","
        ' The separator follows "RDB" in the stamp line; the fields after it are tab-separated.
        If Main.DynDB_C IsNot Nothing Then c = vbTab

        ' Walks the combined tree two levels deep. Second-level nodes marked Add are copied under
        ' their matching node in TreeViewPS and in the import tree. Third-level nodes marked Add
        ' are inserted only where the parent type accepts them.
        For Each TopNode As DropDownTreeNode In TreeViewCombined.Nodes()
            For Each SubNode As DropDownTreeNode In TopNode.Nodes
                If SubNode IsNot Nothing Then
                    If SubNode.Action = DropDownTreeNode.NodeAction.Add Then
                        ' The key holds two dash-separated hash codes: the first is looked up in
                        ' the import tree, the second in TreeViewPS. A key with any other number
                        ' of parts leaves the node untouched. A dash at the start or after
                        ' another dash is the minus sign of a hash code.
                        Dim arr2() As String = System.Text.RegularExpressions.Regex.Split(SubNode.SelectedImageKey, "(?<=[^-])-")
                        If arr2.Length = 2 Then
                            ' The node is changed to Regular/Skip and its keys are cleared, so a
                            ' later pass does not apply the same addition again.
                            SubNode.Type = DropDownTreeNode.NodeType.Regular
                            SubNode.Action = DropDownTreeNode.NodeAction.Skip
                            SubNode.ImageKey = ""
                            SubNode.SelectedImageKey = ""

                            ' The RR information is taken from the tag before StripRRDBInfo
                            ' removes it. Field 1 of that information becomes the "GS" marker on
                            ' the time-stamp line.
                            Dim strRRDBInfo As String = GetRRDBInfoTag(SubNode.Tag.ToString())
                            Dim arr3() As String = strRRDBInfo.Split(vbTab)

                            SubNode.Tag = StripRRDBInfo(SubNode.Tag.ToString())

                            ' CombinedNode1 is the matching node found in TreeViewPS, not a node
                            ' of the combined tree.
                            Dim CombinedNode1 As DropDownTreeNode = FindNodeByHashCodeDropDownTreeNode(TreeViewPS.Nodes, arr2(1))
                            Dim ImportNode As TreeNode

                            ' The import tree comes from DynDB_B when it exists and from DynDB_C
                            ' otherwise. If neither exists, ImportNode stays Nothing and the node
                            ' is not copied.
                            If Main.DynDB_B IsNot Nothing Then
                                ImportNode = FindNodeByHashCode(Main.DynDB_B.TreeView101.Nodes, arr2(0))
                            ElseIf Main.DynDB_C IsNot Nothing Then
                                ImportNode = FindNodeByHashCode(Main.DynDB_C.TreeView101.Nodes, arr2(0))
                            End If

                            If CombinedNode1 IsNot Nothing AndAlso ImportNode IsNot Nothing Then
                                If arr3.Length > 1 Then
                                    Dim arr As String() = CombinedNode1.Tag.ToString().Split(New String() {vbCrLf}, StringSplitOptions.None)
                                    For i As Integer = 0 To arr.Length - 1
                                        If arr(i).StartsWith("RDB" & c & "TimeImported=") Then
                                            Dim arr1() As String = arr(i).Split(c, ControlChars.Tab)
                                            ' Rebuilds the line with the same separator, keeping fields
                                            ' from index 2 on. The stamp is the first 10 digits of an 18-digit
                                            ' tick count, so it changes only every 10^8 ticks (10
                                            ' seconds): ticks 638412345678901234 give
                                            ' "6384123456".
                                            arr(i) = "RDB" & c & "TimeImported=" & Now.Ticks.ToString().Substring(0, 10) & vbTab & String.Join(vbTab, arr1, 2, arr1.Length - 2)
                                            ' The GS marker is appended only when the line does
                                            ' not already contain it. With arr3(1) = "12", a line
                                            ' without "GS12" gains a tab followed by "GS12".
                                            If Not arr(i).Contains("GS" & arr3(1)) Then arr(i) &= vbTab & "GS" & arr3(1)
                                        End If
                                    Next
                                    CombinedNode1.Tag = String.Join(vbCrLf, arr)
                                End If

                                ' Two separate clones are made because a TreeNode can belong to
                                ' only one tree. The copy in TreeViewPS goes at the end of its
                                ' children. The copy in the import tree goes at the node's own
                                ' index, so both sides keep the same order.
                                AppendRRNode(SubNode, strRRDBInfo)
                                Dim NewNode1 As DropDownTreeNode = CloneTreeNodeToDropDownTreeNode(SubNode, True)
                                Dim ScrolltoNode As Boolean = False
                                ' A parent that had no children is expanded so the first new child
                                ' shows.
                                If CombinedNode1.Nodes.Count = 0 Then ScrolltoNode = True
                                CombinedNode1.Nodes.Add(NewNode1)
                                If ScrolltoNode Then CombinedNode1.Expand()

                                Dim NewNode2 As DropDownTreeNode = CloneTreeNodeToDropDownTreeNode(SubNode, False)
                                ScrolltoNode = False
                                If ImportNode.Nodes.Count = 0 Then ScrolltoNode = True
                                ImportNode.Nodes.Insert(SubNode.Index, NewNode2)
                                If ScrolltoNode Then ImportNode.Expand()
                            End If
                        End If
                    End If
                End If

                If SubNode IsNot Nothing Then
                    For Each FinalNode As DropDownTreeNode In SubNode.Nodes
                        If FinalNode.Action = DropDownTreeNode.NodeAction.Add Then
                            ' The item type is the first comma- or tab-separated field of the
                            ' child's tag.
                            Dim item As String = FinalNode.Tag.ToString().Split(New String() {",", vbTab}, StringSplitOptions.None)(0)

                            Dim arr2() As String = System.Text.RegularExpressions.Regex.Split(FinalNode.SelectedImageKey, "(?<=[^-])-")
                            If arr2.Length = 2 Then
                                Dim CombinedNode1 As DropDownTreeNode = FindNodeByHashCodeDropDownTreeNode(TreeViewPS.Nodes, arr2(1))
                                Dim ImportNode As TreeNode

                                If Main.DynDB_B IsNot Nothing Then
                                    ImportNode = FindNodeByHashCode(Main.DynDB_B.TreeView101.Nodes, arr2(0))
                                ElseIf Main.DynDB_C IsNot Nothing Then
                                    ImportNode = FindNodeByHashCode(Main.DynDB_C.TreeView101.Nodes, arr2(0))
                                End If

                                Dim AddedNode As Boolean = False

                                If CombinedNode1 IsNot Nothing Then
                                    Dim FinalNode1 As DropDownTreeNode = CloneTreeNodeToDropDownTreeNode(FinalNode, True)
                                    Dim arr3() As String = CombinedNode1.Tag.ToString().Split(New String() {",", vbTab}, StringSplitOptions.None)
                                    ' Lists which child types each parent accepts, where the
                                    ' parent type is field 0 and its C/T flag is field 2. CIN goes
                                    ' under GIN C; TIN under GIN T; TFQ under SIF or GIN C; C-Freq
                                    ' under C-Group; TGID under T-Group; T-Freq under Site. For
                                    ' example, "TFQ" is accepted by a parent tagged "GIN,x,C".
                                    If (item = "CIN" AndAlso arr3(0) = "GIN" AndAlso arr3(2) = "C") OrElse
                                        (item = "TIN" AndAlso arr3(0) = "GIN" AndAlso arr3(2) = "T") OrElse
                                        (item = "TFQ" AndAlso arr3(0) = "SIF") OrElse
                                        (item = "TFQ" AndAlso arr3(0) = "GIN" AndAlso arr3(2) = "C") OrElse
                                        (item = "C-Freq" AndAlso arr3(0) = "C-Group") OrElse
                                        (item = "TGID" AndAlso arr3(0) = "T-Group") OrElse
                                        (item = "T-Freq" AndAlso arr3(0) = "Site") Then
                                        CombinedNode1.Nodes.Insert(FinalNode.Index, FinalNode1)
                                        AddedNode = True
                                    End If
                                End If

                                If ImportNode IsNot Nothing Then
                                    Dim FinalNode2 As DropDownTreeNode = CloneTreeNodeToDropDownTreeNode(FinalNode, False)
                                    Dim arr3() As String = ImportNode.Tag.ToString().Split(New String() {",", vbTab}, StringSplitOptions.None)
                                    If (item = "CIN" AndAlso arr3(0) = "GIN" AndAlso arr3(2) = "C") OrElse
                                        (item = "TIN" AndAlso arr3(0) = "GIN" AndAlso arr3(2) = "T") OrElse
                                        (item = "TFQ" AndAlso arr3(0) = "SIF") OrElse
                                        (item = "TFQ" AndAlso arr3(0) = "GIN" AndAlso arr3(2) = "C") OrElse
                                        (item = "C-Freq" AndAlso arr3(0) = "C-Group") OrElse
                                        (item = "TGID" AndAlso arr3(0) = "T-Group") OrElse
                                        (item = "T-Freq" AndAlso arr3(0) = "Site") Then
                                        ImportNode.Nodes.Insert(FinalNode.Index, FinalNode2)
                                        AddedNode = True
                                    End If
                                End If

                                ' The child is marked Skip only if at least one tree received it,
                                ' so a child no tree accepted keeps its Add mark.
                                If AddedNode Then
                                    FinalNode.Type = DropDownTreeNode.NodeType.Regular
                                    FinalNode.Action = DropDownTreeNode.NodeAction.Skip
                                    FinalNode.ImageKey = ""
                                    FinalNode.SelectedImageKey = ""
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        Next

        ' The comparison runs once, after every addition is in place.
        Call GetDifferences()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Nodes are gathered first and removed only after the walk. Removing a node inside For
        ' Each would change the Nodes collection being enumerated.
        Dim nodes As New List(Of TreeNode)

        For Each TopNode As DropDownTreeNode In TreeViewCombined.Nodes()
            For Each SubNode As DropDownTreeNode In TopNode.Nodes
                If SubNode IsNot Nothing AndAlso SubNode.Action = DropDownTreeNode.NodeAction.Delete Then
                    Dim s() As String = System.Text.RegularExpressions.Regex.Split(SubNode.SelectedImageKey, "(?<=[^-])-")
                    If s.Length = 2 Then
                        Dim CombinedNode As DropDownTreeNode = FindNodeByHashCodeDropDownTreeNode(TreeViewPS.Nodes, s(1))
                        Dim ImportedNode As TreeNode

                        If Main.DynDB_B IsNot Nothing Then
                            ImportedNode = FindNodeByHashCode(Main.DynDB_B.TreeView101.Nodes, s(0))
                        ElseIf Main.DynDB_C IsNot Nothing Then
                            ImportedNode = FindNodeByHashCode(Main.DynDB_C.TreeView101.Nodes, s(0))
                        End If

                        ' Each marked deletion removes the matching node in TreeViewPS, the
                        ' matching node in the import tree and the combined node itself. The
                        ' combined node is removed even when neither match is found.
                        If CombinedNode IsNot Nothing Then nodes.Add(CombinedNode)
                        If ImportedNode IsNot Nothing Then nodes.Add(ImportedNode)
                        nodes.Add(SubNode)
                    End If
                End If

                If SubNode IsNot Nothing Then
                    For Each FinalNode As DropDownTreeNode In SubNode.Nodes
                        If FinalNode IsNot Nothing Then
                            If FinalNode.Action = DropDownTreeNode.NodeAction.Delete Then
                                Dim s() As String = System.Text.RegularExpressions.Regex.Split(FinalNode.SelectedImageKey, "(?<=[^-])-")
                                If s.Length = 2 Then
                                    Dim CombinedNode As DropDownTreeNode = FindNodeByHashCodeDropDownTreeNode(TreeViewPS.Nodes, s(1))
                                    Dim ImportedNode As TreeNode

                                    If Main.DynDB_B IsNot Nothing Then
                                        ImportedNode = FindNodeByHashCode(Main.DynDB_B.TreeView101.Nodes, s(0))
                                    ElseIf Main.DynDB_C IsNot Nothing Then
                                        ImportedNode = FindNodeByHashCode(Main.DynDB_C.TreeView101.Nodes, s(0))
                                    End If

                                    If CombinedNode IsNot Nothing Then nodes.Add(CombinedNode)
                                    If ImportedNode IsNot Nothing Then nodes.Add(ImportedNode)
                                    nodes.Add(FinalNode)
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        Next

        For Each Node As TreeNode In nodes
            Node.Remove()
        Next

        Call GetDifferences()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' NodeReplace visits the tree top-down, each parent before its children, and reaches only
        ' the first three levels.
        For Each TopNode As DropDownTreeNode In TreeViewCombined.Nodes()
            NodeReplace(TopNode)
            For Each SubNode As DropDownTreeNode In TopNode.Nodes
                NodeReplace(SubNode)
                For Each FinalNode As DropDownTreeNode In SubNode.Nodes
                    NodeReplace(FinalNode)
                Next
            Next
        Next

        Call GetDifferences()
    End Sub

    ''' <summary>
    ''' Runs add, delete and replace in that order. Each step calls GetDifferences, so every later
    ''' step sees the trees as the earlier one left them.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Button4_Click(Nothing, Nothing)
        Button5_Click(Nothing, Nothing)
        Button6_Click(Nothing, Nothing)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Writes both source trees to the test folder set in Load. Load hides this button.
        WriteDataToFiles(_TestRRDBChangesFolder, TreeViewPS, TreeViewRR)
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        ' One checkbox switches scroll synchronisation for all three trees together.
        TreeViewPS.ScrollSync = CheckBox5.Checked
        TreeViewRR.ScrollSync = CheckBox5.Checked
        TreeViewCombined.ScrollSync = CheckBox5.Checked
    End Sub

    Private Sub TreeViewCombined_ShowDifferencesBox(ByVal Header As String, ByVal Contents As String, ImageKey As String) Handles TreeViewCombined.ShowDifferencesBox
        Dim SameInstance As Boolean = False

        ' When Main.FrmRTBDisposeFlag is set, an open window is replaced by a new one. Otherwise
        ' the open window is reused and brought forward.
        If Main.FrmRTBDisposeFlag AndAlso FrmRTB1 IsNot Nothing Then
            FrmRTB1.Dispose()
            FrmRTB1 = Nothing
        End If

        If FrmRTB1 Is Nothing Then
            FrmRTB1 = New FrmRTB
            SameInstance = False
        ElseIf FrmRTB1 IsNot Nothing Then
            FrmRTB1.Focus()
            SameInstance = True
        End If

        FrmRTB1.Text = Header
        FrmRTB1.RTB1.Text = Contents

        ' The first occurrence of the whole key in the text sets the scroll position and the start
        ' point for highlighting. If the key is not found, nothing is highlighted.
        Dim x As Integer = Contents.IndexOf(ImageKey)
        Dim arr As String() = ImageKey.Split(vbCr)

        If x > -1 Then
            FrmRTB1.RTB1.SelectionStart = x
            FrmRTB1.RTB1.ScrollToCaret()
        End If

        ' Highlights each CR-separated line of the key in turn. The leading characters counted by
        ' CountCharsUpToFirstNonWhiteSpace are skipped, and the step past each line adds 1 for its
        ' CR. For a key "A" CR TAB "B" found at 100: "A" is highlighted at 100, x moves to 102,
        ' the leading tab is skipped if it is counted, and "B" is highlighted at 103.
        For Each item As String In arr
            If x = -1 Then Exit For
            Dim y As Integer = CountCharsUpToFirstNonWhiteSpace(item, vbTab)
            Dim n As Integer = item.Length - y

            x += y

            If x > -1 Then
                FrmRTB1.RTB1.Select(x, n)
                FrmRTB1.RTB1.SelectionBackColor = Color.Yellow
            End If

            x += (n + 1)
        Next

        ' Clearing the selection lets the yellow highlights show without the selection colour
        ' covering them.
        FrmRTB1.RTB1.SelectionLength = 0

        If Not SameInstance Then
            ' A new window is placed so its right edge sits half its width inside this form's
            ' right edge, and likewise at the bottom. With X 100, Width 1200 and a 400-wide
            ' window, it lands at 700. Show(Me) makes this form its owner. A reused window keeps
            ' its current position.
            FrmRTB1.Location = New Point(Location.X + Width - 3 * FrmRTB1.Width / 2, Location.Y + Height - 3 * FrmRTB1.Height / 2)
            FrmRTB1.StartPosition = FormStartPosition.Manual
            FrmRTB1.Show(Me)
        End If

    End Sub

    Private Sub TreeView_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeViewPS.NodeMouseClick, TreeViewRR.NodeMouseClick, TreeViewCombined.NodeMouseClick

    End Sub

End Class
