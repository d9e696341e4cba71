' Reads and reorders the node hierarchy of TreeView101, where each node's Tag holds fields split
' on tabs (and in the lookups also on CR/LF). Its methods reorder nodes to follow a grid column
' sort, report whether the scanner's current favorite, system, group and frequency or talkgroup
' sit in an enabled list, fill caller-supplied lists and arrays with service types and number
' tags, stop multi-node operations on mixed node types, derive band upper frequencies, and open a
' database file. Option Compare Text makes the = and Select Case string tests here ignore case,
' and every Tag match below depends on that.
Option Compare Text

Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles

Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    ''' <summary>
    ''' Its SelectedTab is saved at the start of SortColumn and restored at the end, so the user
    ''' stays on the same tab after a sort.
    ''' </summary>
    Friend WithEvents TabControl1 As DMTabControl

    'Globals
    Public DBHashCode As Long

    ''' <summary>
    ''' Reorders the tree nodes behind the grid's rows by one column. The grid comes from
    ''' ContextMenuStrip2.Tag and the column index from ToolStripSeparator13.Tag, so both must be
    ''' set before this runs. Each row is mapped to its node through the NodeHashCode cell, the list
    ''' is sorted with TreeViewSortCustom2_C, and each node is then removed and re-added to its own
    ''' parent.
    ''' </summary>
    Private Sub SortColumn(ByVal SortDirection As System.ComponentModel.ListSortDirection)
        ' An empty tree has nothing to reorder, and returning here also leaves the cursors
        ' unchanged.
        If TreeView101.Nodes.Count = 0 Then Exit Sub
        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor

        ' Lets the wait cursor paint before the sort keeps the UI thread busy.
        Application.DoEvents()
        Try
            Dim dgv1 = DirectCast(Me.ContextMenuStrip2.Tag, MyDataGridView_C)
            Dim nodes As New List(Of TreeNode)
            Dim FieldName1 As String = dgv1.Columns(CInt(ToolStripSeparator13.Tag)).DataPropertyName
            Dim CurrTab = TabControl1.SelectedTab
            Dim OldSelectedParentNode = TreeView101.SelectedNode
            Dim CurrNode = FindNodeByHashCode(TreeView101.Nodes, dgv1.CurrentRow.Cells("NodeHashCode").Value.ToString)
            ' If the current row's node sits under a parent other than the selected node, the node
            ' to reselect afterward becomes the selected node's parent instead.
            If CurrNode IsNot Nothing AndAlso CurrNode.Parent IsNot Nothing AndAlso OldSelectedParentNode IsNot Nothing AndAlso CurrNode.Parent IsNot OldSelectedParentNode Then OldSelectedParentNode = OldSelectedParentNode.Parent

            For Each r As DataGridViewRow In dgv1.Rows
                ' If FindNodeByHashCode yields Nothing for a row, that entry is skipped by the
                ' move loop below.
                nodes.Add(FindNodeByHashCode(TreeView101.Nodes, r.Cells("NodeHashCode").Value.ToString))
            Next

            ' Redrawing is suspended while many nodes are removed and re-added; the Catch block
            ' also calls EndUpdate so an exception does not leave the tree frozen.
            TreeView101.BeginUpdate()

            'Sort DGV By Clicked Column Name (FieldName1), SortDirection could be either Ascending or Descending
            nodes.Sort(New TreeViewSortCustom2_C(nodes, FieldName1, SortDirection))
            'Move All Sorted Nodes To The TreeView
            For Each node In nodes
                ' This check because you could have selected the SystemName and the GroupName and the ChannelName in the treeview, and you would be iterating
                ' through each datagridview row, which have different ParentTagIDs, thus moving the node from it's parent, to it's grandparent, etc.
                ' So you couldn't skip any node that has already been moved, as it's 'if node.Parent is nothing'.
                If node IsNot Nothing AndAlso node.Parent IsNot Nothing Then
                    ' Remove clears Parent, so the parent is captured first. Add appends to the
                    ' end of the parent's collection, so siblings end up in the sorted list's
                    ' order. Root nodes have no parent and keep their place.
                    Dim parentnode = node.Parent
                    node.Remove()
                    parentnode.Nodes.Add(node)
                End If
            Next

            ' Sorted is turned off so the control's own alphabetical ordering does not apply over
            ' the custom order.
            TreeView101.Sorted = False

            TreeView101.EndUpdate()

            ' Selection and tab are restored after EndUpdate, which puts the user back where the
            ' sort started.
            TreeView101.SelectedNode = OldSelectedParentNode
            TabControl1.SelectedTab = CurrTab
        Catch ex As Exception
            ' Any failure ends here, including an unset grid or column tag; EndUpdate is repeated
            ' so drawing resumes before the message is shown.
            TreeView101.EndUpdate()
            Common_PS_RF.Message(Me, ex.Message, False)
        End Try
        ' The cursors are reset outside the Try, so they return to the arrow whether or not the
        ' sort succeeded.
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Returns True when the scanner's current favorite, system, group and frequency or talkgroup
    ''' are found in the tree with list mode enabled. ReplaceNoSpacesToLower is applied both here
    ''' and to each tree field compared, so both sides are normalized the same way.
    ''' </summary>
    Public Function RecordDatabaseLookup() As Boolean
        ' Nothing converted to Boolean is False, so a closed database reports no match.
        If DBOpen = False Then Return Nothing

        'Capture current dialog values
        Dim Favorite = ReplaceNoSpacesToLower(ScannerData1.FavoriteName)
        Dim System = ReplaceNoSpacesToLower(ScannerData1.SystemName)
        Dim Group = ReplaceNoSpacesToLower(ScannerData1.GroupName)
        ' One value serves for both cases; the lookup tells a frequency from a talkgroup by
        ' whether it contains a period.
        Dim FreqTGID As String = GetFreqTGID()

        Return EnumerateTreeViewDatabaseLookupRecord(Favorite, System, Group, FreqTGID)
    End Function

    ''' <summary>
    ''' Walks the favorite, system, group and channel levels in turn. It descends only into nodes
    ''' whose name matches the argument for that level and returns on the first channel match with
    ''' list mode on.
    ''' </summary>
    Private Function EnumerateTreeViewDatabaseLookupRecord(ByVal Favorite As String, ByVal System As String, ByVal Group As String, ByVal FreqTGID As String) As Boolean
        For Each favoriteNode As TreeNode In TreeView101.Nodes
            Dim record() = favoriteNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
            'record(0) = ParentID
            'record(1) = TagID(FavoriteName)
            'record(2) = Text(FavoriteName)
            'record(3) = UIListMode
            'record(4) = DisplayOrder
            'record(5) = TreeViewIndex (Reference Only)
            'record(6) = FavoriteNumberTag
            'record(7) = PlayOrder
            'record(8) = TrunkTracking
            'record(9) = ShowDisplayOnStartUp

            If Favorite = ReplaceNoSpacesToLower(record(1)) Then
                For Each systemNode As TreeNode In favoriteNode.Nodes
                    record = systemNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                    'record(0) = ParentID
                    'record(1) = TagID(SystemName)
                    'record(2) = ListMode
                    'record(3) = Text(SystemName)
                    'record(4) = UID1
                    'record(5) = UID2
                    'record(6) = UID3
                    'record(7) = TrunkFreq
                    'record(8) = SysNum
                    'record(9) = Voice
                    'record(10) = SiteNumberTag
                    'record(11) = AreaState
                    'record(13) = ChannelNumberTag
                    'record(14) = ParentFavoritesMode
                    'record(15) = ParentDirWatchOffTime
                    'record(16) = ParentSystemAvoidOffTime

                    If System = ReplaceNoSpacesToLower(record(3)) Then
                        ' The system's list mode field decides the outcome. "1" searches the
                        ' groups, and "2" reports a match without looking at channels. Any other
                        ' value returns False at once, which ends the whole search even if a later
                        ' favorite or system could match.
                        Select Case record(2)
                            Case "1"
                                ' In the group test below, AndAlso binds tighter than OrElse. A
                                ' group therefore matches when its name field equals Group, or
                                ' when its tag splits into a single field, which then matches any
                                ' group.
                                For Each groupNode As TreeNode In systemNode.Nodes
                                    record = groupNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                                    'record(0) = ParentID
                                    'record(1) = TagID(GroupName)
                                    'record(2) = ListMode
                                    'record(3) = Text(GroupName)
                                    'record(4) = GPS
                                    'record(5) = ParentFavoritesMode
                                    'record(6) = ParentDirWatchOffTime
                                    'record(7) = ParentSystemAvoidOffTime

                                    If record.Length > 3 AndAlso Group = ReplaceNoSpacesToLower(record(3)) OrElse record.Length = 1 Then
                                        For Each channelNode As TreeNode In groupNode.Nodes
                                            record = channelNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

                                            '0=Node Type
                                            Select Case record(0)
                                                ' A matching channel whose list mode is false does
                                                ' not end the search, so a later duplicate with list
                                                ' mode on can still return True.
                                                Case "C-Freq"
                                                    ' A value containing a period, such as 851.0125, is
                                                    ' compared only with C-Freq nodes, after
                                                    ' FormatFreq2_C formats it to compare with field 5.
                                                    ' Values without a period go to the TGID case
                                                    ' instead.
                                                    If FreqTGID.Contains(".") AndAlso record.Length > 5 AndAlso FormatFreq2_C(FreqTGID) = ReplaceNoSpacesToLower(record(5)) Then
                                                        '2=ListMode
                                                        If ToBool_C(record(2)) Then Return True
                                                    End If
                                                Case "TGID"
                                                    If Not FreqTGID.Contains(".") AndAlso record.Length > 5 AndAlso FreqTGID = ReplaceNoSpacesToLower(record(5)) Then
                                                        '2=ListMode
                                                        If ToBool_C(record(2)) Then Return True
                                                    End If
                                                ' Unit ID nodes are matched on ScannerData1.UID3 as
                                                ' it stands, without the normalization applied to
                                                ' the field, and regardless of FreqTGID.
                                                Case "UnitIds"
                                                    '4=UnitId
                                                    If ScannerData1.UID3 = ReplaceNoSpacesToLower(record(4)) Then
                                                        '2=ListMode
                                                        If ToBool_C(record(2)) Then Return True
                                                    End If
                                            End Select
                                        Next
                                    End If
                                Next
                            Case "2"
                                Return True
                            Case Else
                                Return False
                        End Select
                    End If
                Next
            End If
        Next
        ' Reached when no favorite or system matches, or when every matching channel had list mode
        ' off.
        Return False
    End Function

    ''' <summary>
    ''' Adds to the caller's list each distinct service type found on channel nodes three levels
    ''' below the favorite whose trimmed tag ID equals the trimmed Favorite. The = test ignores case
    ''' under Option Compare Text, but List.Contains uses ordinal equality, so values that differ
    ''' only in case are both added. Entries already in the list are not added again.
    ''' </summary>
    Private Sub EnumerateTreeViewGetServiceTypes(ByVal Favorite As String, ByVal list As List(Of String))
        For Each favoriteNode As TreeNode In TreeView101.Nodes
            Dim record() = favoriteNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
            'record(0) = ParentID
            'record(1) = TagID(FavoriteName)
            'record(2) = Text(FavoriteName)
            'record(3) = UIListMode
            'record(4) = DisplayOrder
            'record(5) = TreeViewIndex (Reference Only)
            'record(6) = FavoriteNumberTag
            'record(7) = PlayOrder
            'record(8) = TrunkTracking
            'record(9) = ShowDisplayOnStartUp

            If Favorite.Trim = record(1).Trim Then
                ' System and group tags are not inspected; every system and group under the
                ' matched favorite is searched.
                For Each systemNode As TreeNode In favoriteNode.Nodes
                    For Each groupNode As TreeNode In systemNode.Nodes
                        For Each channelNode As TreeNode In groupNode.Nodes
                            record = channelNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

                            '0=Node Type
                            Select Case record(0)
                                ' C-Freq and TGID tags keep the service type at different
                                ' positions, 8 and 7. Tags too short to have that field are
                                ' skipped rather than read out of range.
                                Case "C-Freq"
                                    '8=ServiceType
                                    If record.Length > 8 Then
                                        If Not list.Contains(record(8)) Then
                                            list.Add(record(8))
                                        End If
                                    End If
                                Case "TGID"
                                    '7=ServiceType
                                    If record.Length > 7 Then
                                        If Not list.Contains(record(7)) Then
                                            list.Add(record(7))
                                        End If
                                    End If
                            End Select
                        Next
                    Next
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends field 5 of each favorite node whose trimmed tag ID equals Favorite. Favorite itself
    ''' is not trimmed here, and several matching favorites each add an entry. A matching tag must
    ''' have at least six fields.
    ''' </summary>
    Private Sub EnumerateTreeViewGetFLQKS(ByVal Favorite As String, ByVal list As List(Of String))
        For Each favoriteNode As TreeNode In TreeView101.Nodes
            Dim record() = favoriteNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
            'record(0) = ParentID
            'record(1) = TagID(FavoriteName)
            'record(2) = Text(FavoriteName)
            'record(3) = UIListMode
            'record(4) = DisplayOrder
            'record(5) = TreeViewIndex (Reference Only)
            'record(6) = FavoriteNumberTag
            'record(7) = PlayOrder
            'record(8) = TrunkTracking
            'record(9) = ShowDisplayOnStartUp

            If Favorite = record(1).Trim Then
                list.Add(record(5))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills Str1 at the index given by each favorite's number tag with "tag - tag ID"; for
    ''' example, tag 5 with ID Police gives Str1(5) = "5 - Police". Str1 must hold at least 100
    ''' entries. Tags that are non-numeric or outside 0 to 99 are skipped, and a later favorite with
    ''' the same number overwrites an earlier one.
    ''' </summary>
    Public Sub EnumerateTreeViewGetFavoritesNumberTags(ByRef Str1() As String)
        For Each favoriteNode As TreeNode In TreeView101.Nodes
            ' Only tabs separate fields here, unlike the lookups above. Field 6 is used directly
            ' as the array index through implicit conversion to Integer.
            Dim NodeRecord() As String = CStr(favoriteNode.Tag).Split(vbTab)
            'NodeRecord(0) = ParentID
            'NodeRecord(1) = TagID(FavoriteName)
            'NodeRecord(2) = Text(FavoriteName)
            'NodeRecord(3) = UIListMode
            'NodeRecord(4) = DisplayOrder
            'NodeRecord(5) = TreeViewIndex (Reference Only)
            'NodeRecord(6) = FavoriteNumberTag
            'NodeRecord(7) = PlayOrder
            If NodeRecord.Length > 6 Then
                '6=FavoriteNumber 
                If IsNumericStr(NodeRecord(6)) AndAlso CInt(NodeRecord(6)) > -1 AndAlso CInt(NodeRecord(6)) < 100 Then Str1(NodeRecord(6)) = $"{NodeRecord(6)} - {NodeRecord(1)}"
            End If
        Next
    End Sub
    ''' <summary>
    ''' Finds top-level nodes, read here with the system layout, whose field 1 equals the second
    ''' piece of Str2 and whose field 6 equals the first. It then fills Str1 from the number tags of
    ''' their Conventional and Trunk children. For example, Str2 "12 - Metro" becomes "12-Metro" and
    ''' splits into 12 and Metro. Str2 must contain a separator, or the second piece is missing.
    ''' </summary>
    Public Sub EnumerateTreeViewGetSystemNumberTags(ByRef Str1() As String, ByVal Str2 As String)
        ' Collapsing " - " first keeps spaces out of the pieces. A name that itself contains a
        ' hyphen splits further, and only the first two pieces are used.
        Dim ArraySavedItem() As String = Str2.Replace(" - ", "-").Split("-")
        'CTCSSList System Node Entry:
        'ArraySavedItem(0)=ConventionalCount
        'ArraySavedItem(1)=TrunkCount
        'ArraySavedItem(2)=SystemName

        'For each System Node In CTCSS List (Conventional System Nodes and LTR System Nodes)
        For Each systemNode As TreeNode In TreeView101.Nodes
            'ArraySystemNodeTagList(0)=ParentID
            'ArraySystemNodeTagList(1)=TagID
            'ArraySystemNodeTagList(2)=ListMode
            'ArraySystemNodeTagList(3)=Text(NodeName)
            'ArraySystemNodeTagList(4)=UID1
            'ArraySystemNodeTagList(5)=UID2
            'ArraySystemNodeTagList(6)=UID3
            'ArraySystemNodeTagList(7)=TrunkFreq
            'ArraySystemNodeTagList(8)=SysNum
            'ArraySystemNodeTagList(9)=Voice
            'ArraySystemNodeTagList(10)=SiteNumberTag
            'ArraySystemNodeTagList(11)=AreaState
            'ArraySystemNodeTagList(12)=ApcoMode
            'ArraySystemNodeTagList(13)=ChannelNumberTag
            'ArraySystemNodeTagList(14)=ParentFavoritesMode
            'ArraySystemNodeTagList(15)=ParentDirWatchOffTime
            'ArraySystemNodeTagList(16)=ParentSystemAvoidOffTime
            Dim ArraySystemNodeTagList() As String = CStr(systemNode.Tag).Split(vbTab)
            'If the Systemname = CTCSSList entry SystemName...
            If ArraySystemNodeTagList.Length > 6 AndAlso ArraySavedItem(1) = ArraySystemNodeTagList(1) AndAlso ArraySavedItem(0) = ArraySystemNodeTagList(6) Then
                'For each Conventional node in the System Node...
                For Each conventionalNode As TreeNode In systemNode.Nodes
                    ' Conventional children carry the number tag in field 8 and Trunk children in
                    ' field 13, both with the name in field 3. Tags from 0 to 999 are accepted, so
                    ' Str1 needs 1000 entries, and when a tag repeats the last node written wins.
                    Dim ArrayConventionalNodeTagList() As String = CStr(conventionalNode.Tag).Split(vbTab)
                    '0=NodeType
                    Select Case ArrayConventionalNodeTagList(0)
                        Case "Conventional"
                            '8=NumberTagChannelNumber
                            If ArrayConventionalNodeTagList.Length > 8 AndAlso IsNumericStr(ArrayConventionalNodeTagList(8)) AndAlso CInt(ArrayConventionalNodeTagList(8)) > -1 AndAlso CInt(ArrayConventionalNodeTagList(8)) < 1000 Then
                                Str1(ArrayConventionalNodeTagList(8)) = $"{ArrayConventionalNodeTagList(8)} - {ArrayConventionalNodeTagList(3)}"
                            End If
                        Case "Trunk"
                            '13=ChannelNumber
                            If ArrayConventionalNodeTagList.Length > 13 AndAlso IsNumericStr(ArrayConventionalNodeTagList(13)) AndAlso CInt(ArrayConventionalNodeTagList(13)) > -1 AndAlso CInt(ArrayConventionalNodeTagList(13)) < 1000 Then
                                Str1(ArrayConventionalNodeTagList(13)) = $"{ArrayConventionalNodeTagList(13)} - {ArrayConventionalNodeTagList(3)}"
                            End If
                    End Select
                Next 'For each Conventional node In the System Node...
            End If 'If the Systemname = CTCSSList entry SystemName...
        Next 'For each System Node In CTCSS List (Conventional System Nodes and LTR System Nodes)
    End Sub

    ''' <summary>
    ''' Narrows the search in two steps before filling Str1. Str2 picks the system node as in
    ''' EnumerateTreeViewGetSystemNumberTags. Str3, split the same way, picks a Conventional or
    ''' Trunk child whose field 3 equals its second piece and whose number tag (field 8 or 13, by
    ''' type) equals its first. For example, Str3 "3 - Fire" selects the child named Fire with tag
    ''' 3.
    ''' </summary>
    Public Sub EnumerateTreeViewGetChannelNumberTags(ByRef Str1() As String, ByVal Str2 As String, ByVal Str3 As String)
        Dim ArraySavedItem1() As String = Str2.Replace(" - ", "-").Split("-")
        Dim ArraySavedItem2() As String = Str3.Replace(" - ", "-").Split("-")

        'CTCSSList System Node Entry:
        'ArraySavedItem1(0)=ConventionalCount
        'ArraySavedItem1(1)=TrunkCount
        'ArraySavedItem1(2)=SystemName

        'SystemNode:
        'ArraySystemNodeTagList(0)=ParentID
        'ArraySystemNodeTagList(1)=TagID
        'ArraySystemNodeTagList(2)=ListMode
        'ArraySystemNodeTagList(3)=Text(NodeName)
        'ArraySystemNodeTagList(4)=UID1
        'ArraySystemNodeTagList(5)=UID2
        'ArraySystemNodeTagList(6)=UID3
        'ArraySystemNodeTagList(7)=TrunkFreq
        'ArraySystemNodeTagList(8)=SysNum
        'ArraySystemNodeTagList(9)=Voice
        'ArraySystemNodeTagList(10)=SiteNumberTag
        'ArraySystemNodeTagList(11)=AreaState
        'ArraySystemNodeTagList(12)=ApcoMode
        'ArraySystemNodeTagList(13)=ChannelNumberTag
        'ArraySystemNodeTagList(14)=ParentFavoritesMode
        'ArraySystemNodeTagList(15)=ParentDirWatchOffTime
        'ArraySystemNodeTagList(16)=ParentSystemAvoidOffTime

        'C-Freq Node Channel:
        'ArrayConventionalNodeTagList(0)=NodeType()
        'ArrayConventionalNodeTagList(16)=NumberTagChannelNumber

        'TGID Node Channel:
        'ArrayConventionalNodeTagList(14)=NumberTagChannelNumber

        'If the Systemname = CTCSSList entry SystemName...
        For Each systemNode As TreeNode In TreeView101.Nodes
            Dim ArraySystemNodeTagList() As String = CStr(systemNode.Tag).Split(vbTab)
            'Get System Node By Systemname:
            If ArraySystemNodeTagList.Length > 6 AndAlso ArraySavedItem1(1) = ArraySystemNodeTagList(1) AndAlso ArraySavedItem1(0) = ArraySystemNodeTagList(6) Then
                'For each node in the System Node...
                For Each groupNode As TreeNode In systemNode.Nodes
                    ' Field 0 can be read before any length check because Split always returns at
                    ' least one element. The AndAlso groups bind before OrElse, so each type is
                    ' tested with its own length check and field.
                    Dim ArrayConventionalNodeTagList() As String = CStr(groupNode.Tag).Split(vbTab)

                    '0=NodeType
                    If ArrayConventionalNodeTagList(0) = "Conventional" AndAlso ArrayConventionalNodeTagList.Length > 8 AndAlso ArraySavedItem2(1) = ArrayConventionalNodeTagList(3) AndAlso ArraySavedItem2(0) = ArrayConventionalNodeTagList(8) OrElse ArrayConventionalNodeTagList(0) = "Trunk" AndAlso ArrayConventionalNodeTagList.Length > 13 AndAlso ArraySavedItem2(1) = ArrayConventionalNodeTagList(3) AndAlso ArraySavedItem2(0) = ArrayConventionalNodeTagList(13) Then

                        ' Channels are read two levels below the matched child: each of its child
                        ' nodes is entered, and that node's children are the C-Freq and TGID nodes
                        ' checked.
                        For Each channelNode As TreeNode In groupNode.Nodes
                            For Each conventionalNode As TreeNode In channelNode.Nodes
                                Dim ChannelNodeTagList() As String = CStr(conventionalNode.Tag).Split(vbTab)
                                '0=NodeType
                                Select Case ChannelNodeTagList(0)
                                    ' C-Freq keeps its number tag in field 16 and TGID in field
                                    ' 14, with the name in field 3 for both. The 0 to 999 range
                                    ' means Str1 needs 1000 entries.
                                    Case "C-Freq"
                                        '16=NumberTagChannelNumber
                                        If ChannelNodeTagList.Length > 16 AndAlso IsNumericStr(ChannelNodeTagList(16)) AndAlso CInt(ChannelNodeTagList(16)) > -1 AndAlso CInt(ChannelNodeTagList(16)) < 1000 Then
                                            Str1(ChannelNodeTagList(16)) = $"{ChannelNodeTagList(16)} - {ChannelNodeTagList(3)}"
                                        End If
                                    Case "TGID"
                                        '14=NumberTagChannelNumber
                                        If ChannelNodeTagList.Length > 14 AndAlso IsNumericStr(ChannelNodeTagList(14)) AndAlso CInt(ChannelNodeTagList(14)) > -1 AndAlso CInt(ChannelNodeTagList(14)) < 1000 Then
                                            Str1(ChannelNodeTagList(14)) = $"{ChannelNodeTagList(14)} - {ChannelNodeTagList(3)}"
                                        End If
                                End Select
                            Next
                        Next
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True and explains why when the selected nodes span more than one type, read from
    ''' field 0 of their tags, so the caller can abort the operation named by Operation, whose text
    ''' is inserted into the message. An empty selection or a single type returns False.
    ''' </summary>
    Private Function MultipleTypesSelected(ByVal Operation As String) As Boolean
        Dim types As New List(Of String)
        For Each node In TreeView101.SelectedNodes
            Dim typestr = node.Tag.ToString.Split(vbTab)(0)
            If Not types.Contains(typestr) Then types.Add(typestr)
        Next
        If types.Count > 1 Then
            Common_PS_RF.Message(Me, "Selected Nodes Can't Be Mixed Types." + vbCr + vbCr + "All Nodes Below The Selected Nodes Will Automatically " + Operation + "." + vbCr + vbCr + "Unselect Nodes And Try Again.", False)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Derives the upper frequency of six bands from each band's lower frequency, spacing and
    ''' offset. It works from band 6 down to band 1 because each band's upper depends on the next
    ''' band's offset and on whether that band's upper was set. Lower values are scaled by 1,000,000
    ''' and spacing by 1,000, so spacing is taken in thousandths of the lower value's unit. Val
    ''' reads leading digits, so an empty or non-numeric lower counts as 0 and gives a zero upper.
    ''' </summary>
    Public Shared Sub CalculateUpperFrequencies_C(ByVal LowerStr1 As String, ByRef UpperStr1 As String, ByVal SpacingStr1 As String, ByVal OffsetStr1 As String, ByVal LowerStr2 As String, ByRef UpperStr2 As String, ByVal SpacingStr2 As String, ByVal OffsetStr2 As String, ByVal LowerStr3 As String, ByRef UpperStr3 As String, ByVal SpacingStr3 As String, ByVal OffsetStr3 As String, ByVal LowerStr4 As String, ByRef UpperStr4 As String, ByVal SpacingStr4 As String, ByVal OffsetStr4 As String, ByVal LowerStr5 As String, ByRef UpperStr5 As String, ByVal SpacingStr5 As String, ByVal OffsetStr5 As String, ByVal LowerStr6 As String, ByRef UpperStr6 As String, ByVal SpacingStr6 As String, ByVal OffsetStr6 As String)
        Dim TempResult1 As Double, TempCalc2 As Double, TempCal3 As Double
        ' Band 6 has no next band, so its step count is 759 minus its offset. For example, lower
        ' 851.0125, spacing 25 and offset 0 give 851012500 + 759 × 25000 = 869987500, formatted
        ' from 869.9875.
        If Val(LowerStr6) > 0 Then
            TempCalc2 = Val(LowerStr6) * 1000000
            TempCal3 = Val(SpacingStr6) * 1000
            TempResult1 = TempCalc2 + (759 - Val(OffsetStr6)) * TempCal3
            UpperStr6 = FormatFreq1(TempResult1 / 1000000)
        Else
            UpperStr6 = FormatFreq1(0)
        End If
        If Val(LowerStr5) > 0 Then
            TempCalc2 = Val(LowerStr5) * 1000000
            TempCal3 = Val(SpacingStr5) * 1000
            ' A next band whose formatted upper reads as 0 through Val is unset, so this band uses
            ' the 759 limit. Otherwise it ends one step below the next band's offset. For example,
            ' lower 851.0125, spacing 25, offset 0 and next offset 380 add 379 × 25000 = 9475000,
            ' giving 860.4875.
            If Val(UpperStr6) = 0 Then
                TempResult1 = TempCalc2 + (759 - Val(OffsetStr5)) * TempCal3
            Else
                TempResult1 = TempCalc2 + (Val(OffsetStr6) - 1 - Val(OffsetStr5)) * TempCal3
            End If
            UpperStr5 = FormatFreq1(TempResult1 / 1000000)
        Else
            UpperStr5 = FormatFreq1(0)
        End If
        If Val(LowerStr4) > 0 Then
            TempCalc2 = Val(LowerStr4) * 1000000
            TempCal3 = Val(SpacingStr4) * 1000
            If Val(UpperStr5) = 0 Then
                TempResult1 = TempCalc2 + (759 - Val(OffsetStr4)) * TempCal3
            Else
                TempResult1 = TempCalc2 + (Val(OffsetStr5) - 1 - Val(OffsetStr4)) * TempCal3
            End If
            UpperStr4 = FormatFreq1(TempResult1 / 1000000)
        Else
            UpperStr4 = FormatFreq1(0)
        End If
        If Val(LowerStr3) > 0 Then
            TempCalc2 = Val(LowerStr3) * 1000000
            TempCal3 = Val(SpacingStr3) * 1000
            If Val(UpperStr4) = 0 Then
                TempResult1 = TempCalc2 + (759 - Val(OffsetStr3)) * TempCal3
            Else
                TempResult1 = TempCalc2 + (Val(OffsetStr4) - 1 - Val(OffsetStr3)) * TempCal3
            End If
            UpperStr3 = FormatFreq1(TempResult1 / 1000000)
        Else
            UpperStr3 = FormatFreq1(0)
        End If
        If Val(LowerStr2) > 0 Then
            TempCalc2 = Val(LowerStr2) * 1000000
            TempCal3 = Val(SpacingStr2) * 1000
            If Val(UpperStr3) = 0 Then
                TempResult1 = TempCalc2 + (759 - Val(OffsetStr2)) * TempCal3
            Else
                TempResult1 = TempCalc2 + (Val(OffsetStr3) - 1 - Val(OffsetStr2)) * TempCal3
            End If
            UpperStr2 = FormatFreq1(TempResult1 / 1000000)
        Else
            UpperStr2 = FormatFreq1(0)
        End If
        If Val(LowerStr1) > 0 Then
            TempCalc2 = Val(LowerStr1) * 1000000
            TempCal3 = Val(SpacingStr1) * 1000
            ' Band 1 reads band 2's upper, written earlier in this same call, so the six blocks
            ' must stay in this descending order.
            If Val(UpperStr2) = 0 Then
                TempResult1 = TempCalc2 + (759 - Val(OffsetStr1)) * TempCal3
            Else
                TempResult1 = TempCalc2 + (Val(OffsetStr2) - 1 - Val(OffsetStr1)) * TempCal3
            End If
            UpperStr1 = FormatFreq1(TempResult1 / 1000000)
        Else
            UpperStr1 = FormatFreq1(0)
        End If
    End Sub
    ''' <summary>
    ''' Opens a database file in a fixed order: it records the path in DBFile_C, loads favorites
    ''' from it, calls OldRRDBImportList, refreshes DBHashCode, updates the caption and adds the
    ''' path to the most-recently-used list.
    ''' </summary>
    Private Sub DatabaseOpen(ByVal FileName As String)
        DBFile_C = FileName
        ReadFavorites(DBFile_C)
        OldRRDBImportList()
        DBHashCode = GetDBHashCode_C() 'This line is required to be after the previous line as the DBHashCode doesn't change until this is called.
        UpdateCaption()
        'AddToMRU
        AddToMRU_C(DBFile_C)
    End Sub

End Class
