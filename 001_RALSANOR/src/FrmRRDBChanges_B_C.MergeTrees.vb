' Compares a PS tree against an RRDB tree, where each tree holds systems that contain groups that
' contain channels. It returns a copy of the RRDB tree in which nodes are marked ADD, CHANGE or
' DELETE, and it writes a text report of the field changes into _Differences. MergeTrees makes two
' passes. The first walks the copy and matches each system, group and channel against the PS tree.
' The second walks the PS tree against the copy and the untouched RRDB tree, and inserts DELETE
' copies for PS items that have no counterpart. Each node's status and its link to the matching
' node are encoded in ImageKey and SelectedImageKey. Option Compare Text makes every = and <>
' string test in the file, including the Select Case record types, case-insensitive.
Option Compare Text

Imports System.Text

Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

    ''' <summary>
    ''' Returns a new tree and leaves tvRRDB unmarked. Pass one compares RRDB against PS with Type
    ''' 1, and pass two compares PS against RRDB with Type 2.
    ''' </summary>
    Private Function MergeTrees(ByVal tvPS As TreeView, ByVal tvRRDB As TreeView) As TreeView
        ' The cloned roots carry their whole subtrees, so every mark from both passes lands on
        ' this copy rather than on tvRRDB. Pass two reads unmarked channels from tvRRDB itself.
        Dim OutputTree As New TreeView
        For Each Node1 As DropDownTreeNode In tvRRDB.Nodes
            OutputTree.Nodes.Add(TryCast(Node1.Clone(), DropDownTreeNode))
        Next

        ' This variable lives across every group and system of pass one. It is handed to
        ' SearchTreeGroup ByRef, so it keeps the last matched PS group until another group
        ' matches.
        Dim GroupNode0 As DropDownTreeNode = Nothing
        For Each Node0 As DropDownTreeNode In OutputTree.Nodes
            ' Compare System Node Data
            Dim Data0 As String() = Node0.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)

            ' Tag fields are split on both commas and tabs, so indexes count both kinds of
            ' separator. The system type sits at field 2 in the B layout and at field 6 in the C
            ' layout. If neither database is loaded, the type stays Nothing.
            Dim Type0 As String
            If Main.DynDB_B IsNot Nothing Then
                Type0 = Data0(2)
            ElseIf Main.DynDB_C IsNot Nothing Then
                Type0 = Data0(6)
            End If
            Dim Name0 As String = Data0(3)
            ' System match key: the site or group indexes filtered from GetRRDBInfo of the tag. An
            ' empty key never matches anything, because every comparison below tests for
            ' String.Empty first.
            Dim System0GroupIndexes0 As String = FilterGroupSiteIndexesFromSystems(RRDBChangesCommonRoutines.GetRRDBInfo(Node0.Tag.ToString))

            ' Each RRDB system is compared against tvPS.Nodes(0), the first PS root. It runs
            ' before the group loop, so its "System:" header, when written, precedes this system's
            ' group and channel lines in _Differences.
            GetDifferencesSystem(Name0, tvPS.Nodes(0), Data0, Node0, Type0)

            For Each Node1 As DropDownTreeNode In Node0.Nodes
                ' Compare Group Node Data
                Dim Data1 As String() = Node1.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)
                Dim GName1 As String = String.Empty
                If Data1.Length > 3 Then GName1 = Data1(3)
                ' Group match key taken from GetRRDBInfo. Pairing needs both the system key and
                ' this group key to be equal and non-empty.
                Dim Group1Name0 As String = RRDBChangesCommonRoutines.GetRRDBInfo(Node1.Tag.ToString)
                ' GroupNode0 fills both the ByVal SystemNode slot and the ByRef GroupNode slot.
                ' This call must run before SearchTreeChannel, because it sets the group's ADD
                ' mark, which makes the channel pass skip that group's channels.
                SearchTreeGroup(System0GroupIndexes0, Group1Name0, Data1, tvPS, GroupNode0, GroupNode0, Name0, Node1, Type0, 1)

                ' C holds this RRDB group's channels. C2 gathers the channels of every PS group
                ' whose system key and group key both match, so two matching PS groups pool their
                ' channels into one candidate list.
                Dim C As New List(Of TreeNode)
                Dim C2 As New List(Of TreeNode)
                For Each Channel As DropDownTreeNode In Node1.Nodes
                    C.Add(TryCast(Channel, TreeNode))
                Next

                For Each Node3 As DropDownTreeNode In tvPS.Nodes
                    ' Compare Group Node Data
                    If System0GroupIndexes0 <> String.Empty AndAlso System0GroupIndexes0 = FilterGroupSiteIndexesFromSystems(RRDBChangesCommonRoutines.GetRRDBInfo(Node3.Tag.ToString)) Then
                        For Each Node2 As DropDownTreeNode In Node3.Nodes
                            If Group1Name0 <> String.Empty AndAlso Group1Name0 = RRDBChangesCommonRoutines.GetRRDBInfo(Node2.Tag.ToString) Then
                                For Each Channel2 As DropDownTreeNode In Node2.Nodes
                                    C2.Add(TryCast(Channel2, TreeNode))
                                Next
                            End If
                        Next
                    End If
                Next

                ' List A is the PS channels and list B is the RRDB channels. Marks land on the B
                ' nodes, which belong to OutputTree.
                SearchTreeChannel(C2, C, Name0, GName1, GroupNode0, GroupNode0, Type0, 1)
            Next
        Next

        ' In pass two, SystemNode2 reaches SearchTreeGroup ByVal, so it stays Nothing here.
        ' GroupNode2 is ByRef and carries the last matched output group forward.
        Dim SystemNode2 As DropDownTreeNode = Nothing
        Dim GroupNode2 As DropDownTreeNode = Nothing
        For Each Node1 As DropDownTreeNode In tvPS.Nodes
            Dim Data1 As String() = Node1.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)
            Dim SType1 As String
            If Main.DynDB_B IsNot Nothing Then
                SType1 = Data1(2)
            ElseIf Main.DynDB_C IsNot Nothing Then
                SType1 = Data1(6)
            End If
            Dim SName1 As String = Data1(3)
            ' Same system key derivation as pass one, applied to the PS system node.
            Dim Group1Index0 As String = FilterGroupSiteIndexesFromSystems(RRDBChangesCommonRoutines.GetRRDBInfo(Node1.Tag.ToString)) ' get this node's system index(es)

            For Each Node2 As DropDownTreeNode In Node1.Nodes
                Dim GData2 As String() = Node2.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)
                Dim GName2 As String = String.Empty
                If GData2.Length > 3 Then GName2 = GData2(3)
                Dim Group1Name0 As String = RRDBChangesCommonRoutines.GetRRDBInfo(Node2.Tag.ToString)
                ' Searches OutputTree for this PS group. If no group matches, the group is marked
                ' DELETE and a copy of it is added under the matched output system. Passing Type 2
                ' skips the group field comparison.
                SearchTreeGroup(Group1Index0, Group1Name0, GData2, OutputTree, SystemNode2, GroupNode2, String.Empty, Node2, String.Empty, 2)

                ' C now holds the PS channels, and C2 holds RRDB channels read from tvRRDB rather
                ' than OutputTree. DELETE copies added to OutputTree during this pass therefore
                ' never count as candidates.
                Dim C As New List(Of TreeNode)
                Dim C2 As New List(Of TreeNode)
                For Each Channel As DropDownTreeNode In Node2.Nodes
                    C.Add(TryCast(Channel, TreeNode))
                Next

                For Each Node3 As DropDownTreeNode In tvRRDB.Nodes
                    ' Compare Group Node Data
                    If Group1Index0 <> String.Empty AndAlso Group1Index0 = FilterGroupSiteIndexesFromSystems(RRDBChangesCommonRoutines.GetRRDBInfo(Node3.Tag.ToString)) Then
                        For Each Node4 As DropDownTreeNode In Node3.Nodes
                            If Group1Name0 <> String.Empty AndAlso Group1Name0 = RRDBChangesCommonRoutines.GetRRDBInfo(Node4.Tag.ToString) Then
                                For Each Channel2 As DropDownTreeNode In Node4.Nodes
                                    C2.Add(TryCast(Channel2, TreeNode))
                                Next
                            End If
                        Next
                    End If
                Next

                ' Roles swap from pass one: list B is PS and list A is RRDB. Unmatched PS channels
                ' are copied into GroupNode2 with a DELETE key.
                SearchTreeChannel(C2, C, SName1, GName2, SystemNode2, GroupNode2, SType1, 2)

            Next
        Next

        ' The returned tree holds the cloned RRDB nodes, their ADD and CHANGE keys, and any DELETE
        ' groups and channels inserted by pass two.
        Return OutputTree
    End Function

    ''' <summary>
    ''' SystemNode is ByVal, so the system found here is visible only inside this call. GroupNode is
    ''' ByRef and changes only when a group matches. With Type 1, node1PSRR is an output group being
    ''' checked for presence in the PS tree. With Type 2, it is a PS group being checked in
    ''' OutputTree.
    ''' </summary>
    Private Sub SearchTreeGroup(ByVal SystemTag As String, ByVal GroupTag As String, ByVal GroupData As String(), ByVal TV As TreeView, ByVal SystemNode As DropDownTreeNode,
                                ByRef GroupNode As DropDownTreeNode, ByVal systemNameRR As String, ByVal node1PSRR As DropDownTreeNode, ByVal SystemTypeRR As String, ByVal Type As Integer)
        Dim GroupSameFound As Boolean = False
        Dim ComparedGroupDifferences As String = String.Empty
        ' Every root is scanned. Exit For leaves only the group loop, so a later root with the
        ' same system key can overwrite SystemNode and GroupNode.
        For Each ParentNode As DropDownTreeNode In TV.Nodes
            If SystemTag <> String.Empty AndAlso SystemTag = FilterGroupSiteIndexesFromSystems(RRDBChangesCommonRoutines.GetRRDBInfo(ParentNode.Tag.ToString)) Then ' find the selected system in PS data
                SystemNode = ParentNode
                For Each Node3 As DropDownTreeNode In ParentNode.Nodes
                    Dim FoundGTag As String = RRDBChangesCommonRoutines.GetRRDBInfo(Node3.Tag.ToString)
                    ' The first group under the matched system with an equal, non-empty key wins.
                    If GroupTag <> String.Empty AndAlso GroupTag = RRDBChangesCommonRoutines.GetRRDBInfo(Node3.Tag.ToString) Then
                        GroupSameFound = True
                        GroupNode = Node3
                        ' compare Group Node Data
                        If Type = 1 Then
                            ' The group field comparison runs only in pass one. It receives the
                            ' RRDB group's fields, the PS group node and the RRDB node.
                            GetDifferencesGroup(GroupData, Node3, node1PSRR, ComparedGroupDifferences, SystemTypeRR, systemNameRR)
                        End If
                        Exit For
                    End If
                Next
            End If
        Next

        If Type = 1 Then
            If GroupSameFound = False Then
                ' An RRDB group with no PS counterpart gets ImageKey "ADD". SearchTreeChannel's
                ' StartsWith("ADD") test then leaves its channels unmarked individually.
                node1PSRR.ImageKey = "ADD"
                ' The key links to the system node: its SelectedImageKey, a dash, then its hash
                ' code. If no root matched, this is whatever node the caller passed as SystemNode.
                If SystemNode IsNot Nothing Then node1PSRR.SelectedImageKey = SystemNode.SelectedImageKey & "-" & SystemNode.GetHashCode
            End If
        ElseIf Type = 2 Then
            If GroupSameFound = False Then ' delete
                ' The copy takes only Text and Tag, with no child channels. It goes under the
                ' matched output system so the deleted group appears in the merged tree.
                Dim DDTN As New DropDownTreeNode
                DDTN.Text = node1PSRR.Text
                DDTN.Tag = node1PSRR.Tag
                DDTN.ImageKey = "DELETE"
                ' Marking the PS group DELETE as well makes SearchTreeChannel skip its channels,
                ' so they are not also added one by one.
                node1PSRR.ImageKey = "DELETE"
                DDTN.SelectedImageKey = node1PSRR.SelectedImageKey & "-" & node1PSRR.GetHashCode
                If SystemNode IsNot Nothing Then SystemNode.Nodes.Add(DDTN)
            End If
        End If

    End Sub

    ''' <summary>
    ''' For each node in list B, this finds the first node in list A whose record type matches and
    ''' whose compare routine returns True. In Type 1 it marks B as ADD or CHANGE and appends
    ''' changes to _Differences. In Type 2 it adds DELETE copies of unmatched B nodes under
    ''' GroupNode.
    ''' </summary>
    Private Sub SearchTreeChannel(ByVal ChannelListA As List(Of TreeNode), ByVal ChannelListB As List(Of TreeNode), ByVal SystemNameRR As String, ByVal GroupNameRR As String,
                                  ByRef SystemNode As DropDownTreeNode, ByRef GroupNode As DropDownTreeNode, ByVal SystemTypeRR As String, ByVal Type As Integer)
        ' This text is assigned only when a match is found, and it is read only when
        ' ChannelSameFound is True. A value left over from an earlier B node is therefore never
        ' used.
        Dim ComparedChannelDifferences As String = String.Empty
        Dim ChannelSameFound As Boolean = False
        Dim ChannelNode0 As TreeNode
        Dim N As Integer
        Dim LineIndexes = String.Empty
        ' The loop walks List copies rather than a Nodes collection, so DELETE nodes added to
        ' GroupNode during Type 2 do not disturb the iteration.
        For Each ChannelNodeB As TreeNode In ChannelListB
            Dim DataB = ChannelNodeB.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)
            ' Both values reset for each B channel. LineIndexes collects the compared field
            ' indexes as "N-" pieces, for example "6-8-" when modulation and service type both
            ' differ.
            ChannelSameFound = False
            LineIndexes = String.Empty
            For Each ChannelNodeA As TreeNode In ChannelListA
                Dim DataA = ChannelNodeA.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)
                ' "CIN", "TFQ" and "TIN" are record types of the B layout. "C-Freq", "T-Freq" and
                ' "TGID" are record types of the C layout. The type of the A record chooses both
                ' the match test and which fields are compared.
                Select Case DataA(0)
                    Case "CIN"
                        If ConvFreqCompareTone(DataA, DataB) = True Then
                            ChannelSameFound = True
                            ChannelNode0 = ChannelNodeA
                            ' The header line ends in one vbCrLf. Each difference found below adds
                            ' a tab-indented line, and the CHANGE test later counts these line
                            ' breaks.
                            ComparedChannelDifferences = "Channel: " & DataB(2) & " - " & General.FormatFreq(DataB(3)) & vbCrLf
                            If Type = 1 Then
                                ' Field checks run only in Type 1, and are skipped for B nodes
                                ' already keyed "DUPLICATE". A duplicate can still be matched, but
                                ' it never becomes CHANGE.
                                If ChannelNodeB.ImageKey <> "DUPLICATE" Then
                                    N = 4
                                    ' Modulation at field 4. A difference is ignored when either
                                    ' side is AUTO in any case, so PS "AUTO" against RRDB "FM"
                                    ' adds no line.
                                    If DataA.Length > N AndAlso
                                       DataB.Length > N AndAlso
                                       DataA(N).ToUpper <> "AUTO" AndAlso
                                       DataB(N).ToUpper <> "AUTO" AndAlso
                                       DataA(N) <> DataB(N) Then
                                        ComparedChannelDifferences &= vbTab & vbTab & vbTab & "Modulation: ProScan " & DataA(N) & " - RRDB " & DataB(N) & vbCrLf
                                        LineIndexes &= N.ToString & "-"
                                    End If
                                End If
                            End If
                            Exit For
                        End If
                    Case "TFQ"
                        If TrunkingFreqCompareLCN(DataA, DataB, SystemTypeRR) = True Then
                            ChannelSameFound = True
                            ChannelNode0 = ChannelNodeA
                            ComparedChannelDifferences = "Frequency: " & General.FormatFreq(DataB(2)) & vbCrLf
                            If Type = 1 Then
                                If ChannelNodeB.ImageKey <> "DUPLICATE" Then
                                    ' TRBO and DMR show field 13 as a color code, while NXDN and
                                    ' NOFT show it as RAN/Area. Other trunk types compare no
                                    ' fields, so they cannot reach the CHANGE branch.
                                    Select Case SystemTypeRR
                                        Case "TRBO", "DMR"
                                            N = 13
                                            If DataA.Length > N AndAlso
                                               DataB.Length > N AndAlso DataA(N) <> DataB(N) Then
                                                ComparedChannelDifferences &= vbTab & vbTab & vbTab & "Color Code: ProScan " & ConvertToneTrunkingFrequencies_B(DataA) & " - RRDB " & ConvertToneTrunkingFrequencies_B(DataB) & vbCrLf
                                                LineIndexes &= N.ToString & "-"
                                            End If
                                        Case "NXDN", "NOFT"
                                            N = 13
                                            If DataA.Length > N AndAlso
                                               DataB.Length > N AndAlso DataA(N) <> DataB(N) Then
                                                ComparedChannelDifferences &= vbTab & vbTab & vbTab & "RAN/Area: ProScan " & ConvertToneTrunkingFrequencies_B(DataA) & " - RRDB " & ConvertToneTrunkingFrequencies_B(DataB) & vbCrLf
                                                LineIndexes &= N.ToString & "-"
                                            End If
                                    End Select
                                End If
                            End If
                            Exit For
                        End If
                    Case "TIN"
                        ' A TIN match compares no fields, so it sets only the header line and
                        ' never triggers CHANGE.
                        If TGIDCompare(DataA, DataB, SystemTypeRR) = True Then
                            ChannelSameFound = True
                            ChannelNode0 = ChannelNodeA
                            ComparedChannelDifferences = "Channel: " & DataB(2) & " - " & DataB(3) & vbCrLf
                            If Type = 1 Then
                                If ChannelNodeB.ImageKey <> "DUPLICATE" Then
                                End If
                            End If
                            Exit For
                        End If
                    Case "C-Freq"
                        If ConvFreqCompareTone(DataA, DataB) = True Then
                            ChannelSameFound = True
                            ChannelNode0 = ChannelNodeA
                            ' C layout: the name is at field 3 and the frequency at field 5. Field
                            ' 6 holds modulation, with AUTO ignored, and field 8 holds a service
                            ' code shown through General.ServiceCodes.
                            ComparedChannelDifferences = "Channel: " & DataB(3) & " - " & General.FormatFreq1_C(DataB(5)) & vbCrLf
                            If Type = 1 Then
                                If ChannelNodeB.ImageKey <> "DUPLICATE" Then
                                    N = 6
                                    If DataA.Length > N AndAlso
                                       DataB.Length > N AndAlso
                                       DataA(N).ToUpper <> "AUTO" AndAlso
                                       DataB(N).ToUpper <> "AUTO" AndAlso
                                       DataA(N) <> DataB(N) Then
                                        ComparedChannelDifferences &= vbTab & vbTab & vbTab & "Modulation: ProScan " & DataA(N) & " - RRDB " & DataB(N) & vbCrLf
                                        LineIndexes &= N.ToString & "-"
                                    End If
                                    N = 8
                                    If DataA.Length > N AndAlso
                                       DataB.Length > N AndAlso
                                       DataA(N) <> DataB(N) Then
                                        ComparedChannelDifferences &= vbTab & vbTab & vbTab & "Service Type: ProScan " & General.FindValueByKeyInList(General.ServiceCodes(), DataA(N)) & " - RRDB " & General.FindValueByKeyInList(General.ServiceCodes(), DataB(N)) & vbCrLf
                                        LineIndexes &= N.ToString & "-"
                                    End If
                                End If
                            End If
                            Exit For
                        End If
                    Case "T-Freq"
                        If TrunkingFreqCompareLCN(DataA, DataB, SystemTypeRR) = True Then
                            ChannelSameFound = True
                            ChannelNode0 = ChannelNodeA
                            ComparedChannelDifferences = "Frequency: " & General.FormatFreq1_C(DataB(5)) & vbCrLf
                            If Type = 1 Then
                                If ChannelNodeB.ImageKey <> "DUPLICATE" Then
                                    Select Case SystemTypeRR
                                        ' In the C layout, field 7 of a T-Freq record holds the
                                        ' color code or RAN, and AUTO on either side suppresses
                                        ' the line.
                                        Case "MotoTrbo", "DmrOneFrequency"
                                            N = 7
                                            If DataA.Length > N AndAlso
                                               DataB.Length > N AndAlso
                                               DataA(N).ToUpper <> "AUTO" AndAlso
                                               DataB(N).ToUpper <> "AUTO" AndAlso
                                               DataA(N) <> DataB(N) Then
                                                ComparedChannelDifferences &= vbTab & vbTab & vbTab & "Color Code: ProScan CC " & DataA(N) & " - RRDB CC " & DataB(N) & vbCrLf
                                                LineIndexes &= N.ToString & "-"
                                            End If
                                        Case "Nxdn", "NxdnOneFrequency"
                                            N = 7
                                            If DataA.Length > N AndAlso
                                               DataB.Length > N AndAlso
                                               DataA(N).ToUpper <> "AUTO" AndAlso
                                               DataB(N).ToUpper <> "AUTO" AndAlso
                                               DataA(N) <> DataB(N) Then
                                                ' "=" inside the RAN/Area value is replaced by
                                                ' spaces for display only. The raw values are the
                                                ' ones compared.
                                                ComparedChannelDifferences &= vbTab & vbTab & vbTab & "RAN / Area: ProScan " & DataA(N).Replace("=", " ") & " - RRDB " & DataB(N).Replace("=", " ") & vbCrLf
                                                LineIndexes &= N.ToString & "-"
                                            End If
                                    End Select
                                End If
                            End If
                            Exit For
                        End If
                    Case "TGID"
                        If TGIDCompare(DataA, DataB, SystemTypeRR) = True Then
                            ChannelSameFound = True
                            ChannelNode0 = ChannelNodeA
                            ' For TGID records the label is at field 3 and the talkgroup at field
                            ' 5. Field 7 holds the service code that is compared.
                            ComparedChannelDifferences = "Channel: " & DataB(3) & " - " & DataB(5) & vbCrLf

                            If Type = 1 Then
                                If ChannelNodeB.ImageKey <> "DUPLICATE" Then
                                    N = 7
                                    If DataA.Length > N AndAlso
                                       DataB.Length > N AndAlso
                                       DataA(N) <> DataB(N) Then
                                        ComparedChannelDifferences &= vbTab & vbTab & vbTab & "Service Type: ProScan " & General.FindValueByKeyInList(General.ServiceCodes(), DataA(N)) & " - RRDB " & General.FindValueByKeyInList(General.ServiceCodes(), DataB(N)) & vbCrLf
                                        LineIndexes &= N.ToString & "-"
                                    End If
                                End If
                            End If
                            Exit For
                        End If
                End Select
            Next

            If Type = 1 Then
                If ChannelSameFound = False Then
                    ' Channels of a group already marked ADD are left alone, because the group
                    ' mark already covers them.
                    If Not ChannelNodeB.Parent.ImageKey.StartsWith("ADD") Then
                        Dim LastUpdateValues0 As String = String.Empty
                        ' This builds the text placed after "ADD-". TFQ and T-Freq have no case
                        ' body, so their key is just "ADD-".
                        Select Case DataB(0)
                            Case "CIN"
                                LastUpdateValues0 = "Freq: " & General.FormatFreq(DataB(3)) & " " & ConvertToneConventionalFrequencies_B(DataB)
                            Case "TIN"
                                LastUpdateValues0 = "TGID: " & DataB(3)
                            Case "TFQ"
                            Case "C-Freq"
                                LastUpdateValues0 = "Freq: " & General.FormatFreq1_C(DataB(5)) & " " & ConvertToneConventionalFrequencies_C(DataB(7))
                            Case "TGID"
                                LastUpdateValues0 = "TGID: " & DataB(5)
                            Case "T-Freq"
                        End Select

                        ChannelNodeB.ImageKey = "ADD-" & LastUpdateValues0
                        ' The key links to the matched PS group: its SelectedImageKey, a dash,
                        ' then its hash code.
                        If GroupNode IsNot Nothing Then ChannelNodeB.SelectedImageKey = GroupNode.SelectedImageKey & "-" & GroupNode.GetHashCode
                    End If
                Else
                    If ChannelSameFound = True Then
                        ' More than one line break means that at least one field line followed the
                        ' header. A match with no field differences is left unmarked.
                        If Common_PS_RF.CountChar(ComparedChannelDifferences, vbCrLf) > 1 Then
                            ChannelNodeB.ImageKey = "CHANGE-" & ComparedChannelDifferences
                            ' The key links to the matching A node: its SelectedImageKey, its hash
                            ' code, then LineIndexes, for example "...-12345-6-8-".
                            If ChannelNode0 IsNot Nothing Then ChannelNodeB.SelectedImageKey = ChannelNode0.SelectedImageKey & "-" & ChannelNode0.GetHashCode & "-" & LineIndexes

                            ' Each "System:" header is written once per name for the whole report,
                            ' and each "Group:" header once per name after its system's header.
                            If _Differences.ToString.IndexOf("System: " & SystemNameRR & vbCrLf) = -1 Then _Differences.Append("System: " & SystemNameRR & vbCrLf)
                            ' The group search starts at the last occurrence of this system's
                            ' header. A group name written under an earlier system therefore does
                            ' not block a new header here. Math.Max keeps the start index from
                            ' going negative when LastIndexOf returns -1.
                            Dim Report As String = _Differences.ToString
                            If Report.IndexOf(vbTab & "Group: " & GroupNameRR & vbCrLf, Math.Max(Report.LastIndexOf("System: " & SystemNameRR & vbCrLf), 0)) = -1 Then _Differences.Append(vbTab & "Group: " & GroupNameRR & vbCrLf)
                            _Differences.Append(vbTab & vbTab & ComparedChannelDifferences)

                        End If
                    End If
                End If
            ElseIf Type = 2 Then
                If ChannelSameFound = False Then
                    ' Channels of a PS group already marked DELETE by SearchTreeGroup are skipped,
                    ' because the DELETE group copy already stands for them.
                    If Not ChannelNodeB.Parent.ImageKey.StartsWith("DELETE") Then
                        Dim LastUpdateValues0 As String = String.Empty
                        Select Case DataB(0)
                            Case "CIN"
                                LastUpdateValues0 = "Freq: " & General.FormatFreq(DataB(3)) & " " & ConvertToneConventionalFrequencies_B(DataB)
                            Case "TIN"
                                LastUpdateValues0 = "TGID: " & DataB(3)
                            Case "TFQ"
                            Case "C-Freq"
                                LastUpdateValues0 = "Freq: " & General.FormatFreq1_C(DataB(5)) & " " & ConvertToneConventionalFrequencies_C(DataB(7))
                            Case "TGID"
                                LastUpdateValues0 = "TGID: " & DataB(5)
                            Case "T-Freq"
                        End Select
                        ' The DELETE copy takes Text and Tag from the PS channel. Its
                        ' SelectedImageKey links back to that channel through the channel's own
                        ' key and hash code.
                        Dim DeletedTreeNode1 As New DropDownTreeNode
                        DeletedTreeNode1.Text = ChannelNodeB.Text
                        DeletedTreeNode1.Tag = ChannelNodeB.Tag
                        DeletedTreeNode1.ImageKey = "DELETE" & "-" & LastUpdateValues0
                        DeletedTreeNode1.SelectedImageKey = ChannelNodeB.SelectedImageKey & "-" & ChannelNodeB.GetHashCode

                        ' The copy is added only when an output group was matched. GroupNode may
                        ' still hold a group matched earlier in the pass.
                        If GroupNode IsNot Nothing Then GroupNode.Nodes.Add(DeletedTreeNode1)
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Compares one RRDB system's fields with a PS system node. If anything differs, it marks
    ''' Node0RR CHANGE and appends the block to _Differences. It returns no value on any path, so
    ''' its effects are the node keys and the report.
    ''' </summary>
    Private Function GetDifferencesSystem(ByVal SystemNameRR As String, ByVal TNPS As TreeNode, ByVal DataSystemRR As String(), ByVal Node0RR As DropDownTreeNode, ByVal SystemTypeRR As String) As String
        Dim N As Integer
        ' The header ends in one vbCrLf, so the later count above one means at least one
        ' difference line was appended.
        Dim ComparedChannelDifferences As String = "System: " & SystemNameRR & vbCrLf

        Dim DataSystemPS As String() = TNPS.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)

        Dim LineIndexes = String.Empty

        ' SystemType
        Dim TypeA As String = String.Empty
        Dim TypeB As String = String.Empty

        Dim CheckFleetMap As Boolean = False
        Dim CheckBandPlan As Boolean = False
        ' SetComparesSystem chooses from the system type whether the fleet map and band plan
        ' checks below run.
        SetComparesSystem(SystemTypeRR, CheckFleetMap, CheckBandPlan)

        If Main.DynDB_B IsNot Nothing Then
            N = 2
            ' The display names come from chained Replace calls on the B type code. Only the raw
            ' field values decide whether a difference is recorded.
            TypeA = DataSystemPS(N).Replace("CNV", "Conventional").Replace("MOT", "Motorola").Replace("EDC", "EDACS Wide/Narrow").Replace("EDS", "EDACS SCAT").Replace("P25S", "P25 Standard Trunk").Replace("P25F", "P25 One-Freq Trunk").Replace("TRBO", "MotoTRBO").Replace("DMR", "DMR One-Freq Trunk").Replace("NXDN", "NXDN Trunk").Replace("NOFT", "NXDN One-Freq Trunk")
            TypeB = DataSystemRR(N).Replace("CNV", "Conventional").Replace("MOT", "Motorola").Replace("EDC", "EDACS Wide/Narrow").Replace("EDS", "EDACS SCAT").Replace("P25S", "P25 Standard Trunk").Replace("P25F", "P25 One-Freq Trunk").Replace("TRBO", "MotoTRBO").Replace("DMR", "DMR One-Freq Trunk").Replace("NXDN", "NXDN Trunk").Replace("NOFT", "NXDN One-Freq Trunk")
        ElseIf Main.DynDB_C IsNot Nothing Then
            N = 6
            TypeA = My.Forms.DynamicDatabase_C.ConvertSystemType(DataSystemPS(N), True)
            TypeB = My.Forms.DynamicDatabase_C.ConvertSystemType(DataSystemRR(N), True)
        End If
        ' The type field is 2 in the B layout and 6 in the C layout. A difference records that
        ' index in LineIndexes.
        If DataSystemPS.Length > N AndAlso
              DataSystemRR.Length > N AndAlso
              DataSystemPS(N) <> DataSystemRR(N) Then
            ComparedChannelDifferences &= vbTab & "System Type: ProScan " & TypeA & " - RRDB " & TypeB & vbCrLf
            LineIndexes &= N.ToString & "-"
        End If

        Dim FleetMapIndex As Integer

        If CheckFleetMap Then
            ' The loop keeps the last field containing "TRN", so the fleet map offsets count from
            ' there. If no field contains "TRN", the index stays 0.
            For C As Integer = 0 To DataSystemPS.Length - 1
                If DataSystemPS(C).Contains("TRN") Then FleetMapIndex = C
            Next

            N = 10
            ' The fleet map is read from the two fields at the TRN index plus 10 and plus 11. If
            ' "TRN" is at field 5, fields 15 and 16 are compared, and LineIndexes gets "A=15-".
            If DataSystemPS.Length > FleetMapIndex + N + 1 AndAlso DataSystemRR.Length > FleetMapIndex + N + 1 Then
                ' Zeros and surrounding spaces are stripped from the second field before
                ' comparing, so values that differ only in their zeros count as equal.
                If DataSystemPS(FleetMapIndex + N) <> DataSystemRR(FleetMapIndex + N) OrElse DataSystemPS(FleetMapIndex + N + 1).Replace("0", String.Empty).Trim <> DataSystemRR(FleetMapIndex + N + 1).Replace("0", String.Empty).Trim Then
                    ComparedChannelDifferences &= vbTab & "Fleet Map: ProScan " & DataSystemPS(FleetMapIndex + N) & "-" & DataSystemPS(FleetMapIndex + N + 1) & " - RRDB " & DataSystemRR(FleetMapIndex + N) & "-" & DataSystemRR(FleetMapIndex + N + 1) + vbCrLf
                    LineIndexes &= "A=" & (FleetMapIndex + N).ToString & "-"
                End If
            End If
        End If

        Dim BandPlanIndex As Integer

        If CheckBandPlan Then

            For C As Integer = 0 To DataSystemPS.Length - 1
                If DataSystemPS(C).Contains("TRN") Then BandPlanIndex = C
            Next

            N = 12
            ' The band plan is nine fields starting at the TRN index plus 12. If "TRN" is at field
            ' 5, fields 17 through 25 are joined with commas and compared, and a difference adds
            ' "B=17-".
            If DataSystemPS.Length > BandPlanIndex + N + 9 AndAlso DataSystemRR.Length > BandPlanIndex + N + 9 Then
                Dim StringA As String = String.Join(",", DataSystemPS, BandPlanIndex + N, 9)
                Dim StringB As String = String.Join(",", DataSystemRR, BandPlanIndex + N, 9)
                If StringA <> StringB Then
                    ComparedChannelDifferences &= "Band Plan: ProScan " & StringA & " - RRDB " & StringB + vbCrLf
                    LineIndexes &= "B=" & (BandPlanIndex + N).ToString & "-"
                End If
            End If
        End If

        ' This runs after the inline checks and before the change test, so the test sees
        ' ComparedChannelDifferences as it stands after this call.
        GetFleetMapBandPlanLines(TNPS.Tag.ToString, Node0RR.Tag.ToString, LineIndexes, ComparedChannelDifferences, vbTab)

        If Common_PS_RF.CountChar(ComparedChannelDifferences, vbCrLf) > 1 Then
            Node0RR.ImageKey = "CHANGE-" & ComparedChannelDifferences
            ' The key links Node0RR to the PS system: its SelectedImageKey, its hash code, then
            ' the recorded indexes, such as "6-A=15-".
            Node0RR.SelectedImageKey = TNPS.SelectedImageKey & "-" & TNPS.GetHashCode & "-" & LineIndexes
            _Differences.Append(ComparedChannelDifferences)
        End If

    End Function

End Class
