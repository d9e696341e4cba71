' Builds and reconciles the trees of the differences window, a clone of the selected system from
' the open B or C database view and a copy fetched from the RR SOAP service (or, in test mode,
' read from a text file). ChangeSystem or GetRRData1 clear the trees. GetPSData1 fills TreeViewPS,
' and GetRRData1 then fetches the RR side using the indexes that GetRRIndexesFromPSDBNodes parses
' from the PS root tag, merges both trees and collects the differences. NodeReplace copies chosen
' tag elements from a combined-tree node back into both the PS clone and the original database
' node. Main.DynDB_B is checked before Main.DynDB_C everywhere, so B wins when both are open.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Net.Mail
Imports System.IO
Imports System.Web

Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

#Region "Variables"

#End Region

    ''' <summary>
    ''' Creates the service client and auth block, then proves the credentials by calling
    ''' getUserData and getCountryInfo(0) and discarding both results. On any failure _AuthInfo1 is
    ''' set to Nothing, and GetRRReal2 checks for that to abort the fetch.
    ''' </summary>
    Private Sub Login()

        _rr = New com.radioreference.api.RRWsdl With {
            .UserAgent = "ProScan"
        }

        _AuthInfo1 = New com.radioreference.api.authInfo

        Try
            _AuthInfo1.username = Main.RRUsername
            _AuthInfo1.password = Main.RRPassword

            _AuthInfo1.appKey = "YOUR_RR_APP_KEY"
            _AuthInfo1.version = "15"
            _AuthInfo1.style = "rpc"

            Dim _UserInfo As com.radioreference.api.UserInfo = _rr.getUserData(_AuthInfo1)
            Dim _CountryInfo As com.radioreference.api.CountryInfo = _rr.getCountryInfo(0, _AuthInfo1)

        Catch ex As System.Web.Services.Protocols.SoapException

            _AuthInfo1 = Nothing

            ' The service text is reworded from "Username" to "User Name" before being shown, with
            ' a pointer to where the credentials are entered.
            Common_PS_RF.Message(Owner, ex.Message.Replace("Username", "User Name") & vbCrLf & vbCrLf & "Check your credentials in the Import RadioReference window", False)

        Catch ex As Exception

            _AuthInfo1 = Nothing

            Common_PS_RF.Message(Owner, ex.Message, False)

        End Try

    End Sub

    ''' <summary>
    ''' Resets every RR index and _RRtype, then refills them from the "RDB ... TimeImported=" line
    ''' of the TreeViewPS root tag. Callers read _RRtype afterwards to pick the fetch path, so a
    ''' missing line leaves _RRtype empty and GetRRReal2 takes its non-"7" path.
    ''' </summary>
    Private Sub GetRRIndexesFromPSDBNodes()

        ' B tags are comma separated and C tags tab separated, so the prefix searched for at the
        ' RDB line follows the open view.
        Dim delimiter As Char = ","c
        If Main.DynDB_C IsNot Nothing Then
            delimiter = vbTab
        End If

        _sid = String.Empty
        _aid = String.Empty
        _ctid = String.Empty
        _cid = String.Empty
        _scid = String.Empty
        _fid = String.Empty
        _RRtype = String.Empty

        Dim OriginalNode As TreeNode = Nothing

        ' Top level is 0 in B but 1 in C, so each view walks up from its own levels to the system
        ' node. OriginalNode is only tested for Nothing: with no selection in either tree, the
        ' method returns with everything still empty.
        If Main.DynDB_B IsNot Nothing AndAlso Main.DynDB_B.TreeView101.SelectedNode IsNot Nothing Then
            Select Case Main.DynDB_B.TreeView101.SelectedNode.Level
                Case 0
                    OriginalNode = Main.DynDB_B.TreeView101.SelectedNode
                Case 1
                    OriginalNode = Main.DynDB_B.TreeView101.SelectedNode.Parent
                Case 2
                    OriginalNode = Main.DynDB_B.TreeView101.SelectedNode.Parent.Parent
            End Select
        ElseIf Main.DynDB_C IsNot Nothing AndAlso Main.DynDB_C.TreeView101.SelectedNode IsNot Nothing Then
            Select Case Main.DynDB_C.TreeView101.SelectedNode.Level
                Case 1
                    OriginalNode = Main.DynDB_C.TreeView101.SelectedNode
                Case 2
                    OriginalNode = Main.DynDB_C.TreeView101.SelectedNode.Parent
                Case 3
                    OriginalNode = Main.DynDB_C.TreeView101.SelectedNode.Parent.Parent
            End Select
        End If

        If OriginalNode Is Nothing Then
            Return
        End If

        Dim RRDBLine As String = String.Empty
        Dim PSTagLines As String() = Nothing

        If TreeViewPS.Nodes.Count > 0 Then
            PSTagLines = TreeViewPS.Nodes(0).Tag.ToString.Split(New String() {ControlChars.CrLf}, StringSplitOptions.None)
        End If

        ' If several RDB lines exist, the last one wins because the loop keeps overwriting
        ' RRDBLine.
        For Each Line In PSTagLines
            If Line.StartsWith("RDB" & delimiter & "TimeImported=") Then
                RRDBLine = Line
            End If
        Next

        ' The first 28 characters are skipped. A shorter line returns with every index and
        ' _RRtype empty, because they are all cleared above.
        If RRDBLine.Length < 28 Then
            Return
        End If

        ' The fields after the skipped prefix are tab separated, and the first one is "RR=<type>".
        RRDBLine = RRDBLine.Substring(28)

        Dim RRDB_Tags As String() = RRDBLine.Split(New Char() {ControlChars.Tab})
        Dim RRDB_Tag As String

        If RRDB_Tags.Length > 0 Then
            RRDB_Tag = RRDB_Tags(0)
            _RRtype = RRDB_Tag.Replace("RR=", String.Empty)
        End If

        ' The type decides the layout of the remaining fields. Types 1 to 4 carry aid, ctid and
        ' cid; types 5 and 6 carry sid; type 7 carries scid and fid. Each prefix is removed by
        ' Replace, so "aid=12" becomes "12". Absent fields stay empty, and any other type sets no
        ' index.
        Select Case _RRtype
            Case "1", "2", "3", "4"
                If RRDB_Tags.Length > 1 Then
                    RRDB_Tag = RRDB_Tags(1)
                    _aid = RRDB_Tag.Replace("aid=", String.Empty)
                End If
                If RRDB_Tags.Length > 2 Then
                    RRDB_Tag = RRDB_Tags(2)
                    _ctid = RRDB_Tag.Replace("ctid=", String.Empty)
                End If
                If RRDB_Tags.Length > 3 Then
                    RRDB_Tag = RRDB_Tags(3)
                    _cid = RRDB_Tag.Replace("cid=", String.Empty)
                End If

            Case "5", "6"
                If RRDB_Tags.Length > 1 Then
                    RRDB_Tag = RRDB_Tags(1)
                    _sid = RRDB_Tag.Replace("sid=", String.Empty)
                End If
            Case "7"
                If RRDB_Tags.Length > 1 Then
                    RRDB_Tag = RRDB_Tags(1)
                    _scid = RRDB_Tag.Replace("scid=", String.Empty)
                End If
                If RRDB_Tags.Length > 2 Then
                    RRDB_Tag = RRDB_Tags(2)
                    _fid = RRDB_Tag.Replace("fid=", String.Empty)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Clears the RR and combined trees and reloads the PS side from the current selection. The RR
    ''' side is filled only by a later GetRRData1.
    ''' </summary>
    Public Sub ChangeSystem()

        TreeViewRR.Nodes.Clear()
        TreeViewCombined.Nodes.Clear()
        GetPSData1()

    End Sub

    ''' <summary>
    ''' Applies a Replace instruction stored in the node's SelectedImageKey as hyphen-separated
    ''' parts. Part 0 is the hash code of the database node, part 1 is the hash code of the
    ''' TreeViewPS node, and each later part names what to copy.
    ''' </summary>
    Private Sub NodeReplace(ByVal Node As DropDownTreeNode)
        If Node Is Nothing Then Return
        ' Once applied, the node is switched to Skip below, so a second call returns here and the
        ' copy is not made twice.
        If Node.Action <> DropDownTreeNode.NodeAction.Replace Then Return

        ' A hyphen splits only when the character before it is not a hyphen, so a negative hash
        ' code survives. For example "12--34-5-A=7" gives "12", "-34", "5" and "A=7".
        Dim SubNodes As String() = System.Text.RegularExpressions.Regex.Split(Node.SelectedImageKey, "(?<=[^-])-")

        If SubNodes.Length <= 1 Then Return

        Node.Type = DropDownTreeNode.NodeType.Regular
        Node.Action = DropDownTreeNode.NodeAction.Skip
        Node.ImageKey = String.Empty
        Node.SelectedImageKey = String.Empty
        ' RRDB info is stripped before NodeReplaceHelper reads elements from this tag, so the
        ' import marker is not copied into the target tags.
        Node.Tag = RRDBChangesCommonRoutines.StripRRDBInfo(Node.Tag.ToString)

        ' Either lookup may return Nothing. NodeReplaceHelper then updates only the targets it
        ' found.
        Dim NodeDifferentPathSelected As DropDownTreeNode = FindNodeByHashCodeDropDownTreeNode(TreeViewPS.Nodes, SubNodes(1))
        Dim NodePSDBChangedType As TreeNode = Nothing

        If Main.DynDB_B IsNot Nothing Then
            NodePSDBChangedType = General.FindNodeByHashCode(Main.DynDB_B.TreeView101.Nodes, SubNodes(0))
        ElseIf Main.DynDB_C IsNot Nothing Then
            NodePSDBChangedType = General.FindNodeByHashCode(Main.DynDB_C.TreeView101.Nodes, SubNodes(0))
        End If

        NodeReplaceHelper(SubNodes, Node, NodeDifferentPathSelected, NodePSDBChangedType)

    End Sub

    ''' <summary>
    ''' Walks the instruction parts from index 2 on and copies elements of Node.Tag into the PS node
    ''' and the database node at the same positions. Each target is skipped when Nothing.
    ''' </summary>
    Private Sub NodeReplaceHelper(ByVal data As String(), ByVal Node As DropDownTreeNode, ByVal nodePS As TreeNode, ByVal nodePSDB As TreeNode)

        Dim ReplaceElement As String = String.Empty

        For index = 2 To data.Length - 1
            ' A bare number copies that one element position.
            If Common_PS_RF.IsNumericStr(data(index)) Then
                ReplaceElement = GetElement(Node.Tag.ToString, CInt(data(index)))
                If nodePS IsNot Nothing Then nodePS.Tag = ReplaceArrayHelper(nodePS.Tag.ToString, CInt(data(index)), ReplaceElement)
                If nodePSDB IsNot Nothing Then nodePSDB.Tag = ReplaceArrayHelper(nodePSDB.Tag.ToString, CInt(data(index)), ReplaceElement)
            ElseIf data(index).StartsWith("A=") Then
                If Common_PS_RF.IsNumericStr(data(index).Replace("A=", String.Empty)) Then
                    ' "A=n" copies two consecutive positions. For example "A=5" copies elements 5
                    ' and 6.
                    For Cnt = CInt(data(index).Replace("A=", String.Empty)) To CInt(data(index).Replace("A=", String.Empty)) + 1
                        ReplaceElement = GetElement(Node.Tag.ToString, Cnt)
                        If nodePS IsNot Nothing Then nodePS.Tag = ReplaceArrayHelper(nodePS.Tag.ToString, Cnt, ReplaceElement)
                        If nodePSDB IsNot Nothing Then nodePSDB.Tag = ReplaceArrayHelper(nodePSDB.Tag.ToString, Cnt, ReplaceElement)
                    Next
                End If
            ElseIf data(index).StartsWith("B=") Then
                If Common_PS_RF.IsNumericStr(data(index).Replace("B=", String.Empty)) Then
                    ' "B=n" copies nine consecutive positions. For example "B=10" copies elements
                    ' 10 through 18.
                    For Cnt = CInt(data(index).Replace("B=", String.Empty)) To CInt(data(index).Replace("B=", String.Empty)) + 8
                        ReplaceElement = GetElement(Node.Tag.ToString, Cnt)
                        If nodePS IsNot Nothing Then nodePS.Tag = ReplaceArrayHelper(nodePS.Tag.ToString, Cnt, ReplaceElement)
                        If nodePSDB IsNot Nothing Then nodePSDB.Tag = ReplaceArrayHelper(nodePSDB.Tag.ToString, Cnt, ReplaceElement)
                    Next
                End If
            ElseIf data(index).StartsWith("C=") Then

                Dim NodeTagUnique As String = String.Empty
                Dim NodePSTagUnique As String = String.Empty

                Dim PSTagLines As String() = Node.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                For Each Line In PSTagLines
                    If Line.StartsWith("MBP") OrElse Line.StartsWith("MCP") OrElse Line.StartsWith("ABP") OrElse Line.StartsWith("FleetMap") OrElse Line.StartsWith("BandPlan_P25") OrElse Line.StartsWith("BandPlan_Mot") Then
                        NodeTagUnique = Line
                    End If
                Next

                If nodePS IsNot Nothing Then
                    PSTagLines = nodePS.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                    For Each Line In PSTagLines
                        If Line.StartsWith("MBP") OrElse Line.StartsWith("MCP") OrElse Line.StartsWith("ABP") OrElse Line.StartsWith("FleetMap") OrElse Line.StartsWith("BandPlan_P25") OrElse Line.StartsWith("BandPlan_Mot") Then
                            NodePSTagUnique = Line
                        End If
                    Next
                End If

                ' The case is chosen from Node and nodePS only, and nodePSDB is edited the same
                ' way. When neither tag has a unique line, nothing is changed.
                If NodeTagUnique = String.Empty AndAlso NodePSTagUnique <> String.Empty Then
                    ' Delete unique node tag so that it matches the PS updated node tag 
                    If nodePS IsNot Nothing Then
                        PSTagLines = nodePS.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        Dim lines As New List(Of String)
                        For Each line As String In PSTagLines
                            If Not (line.StartsWith("MBP") OrElse line.StartsWith("MCP") OrElse line.StartsWith("ABP") OrElse line.StartsWith("FleetMap") OrElse line.StartsWith("BandPlan_P25") OrElse line.StartsWith("BandPlan_Mot")) Then
                                lines.Add(line)
                            End If
                        Next

                        nodePS.Tag = String.Join(vbCrLf, lines.ToArray())

                    End If
                    If nodePSDB IsNot Nothing Then
                        PSTagLines = nodePSDB.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        Dim lines As New List(Of String)
                        For Each line As String In PSTagLines
                            If Not (line.StartsWith("MBP") OrElse line.StartsWith("MCP") OrElse line.StartsWith("ABP") OrElse line.StartsWith("FleetMap") OrElse line.StartsWith("BandPlan_P25") OrElse line.StartsWith("BandPlan_Mot")) Then
                                lines.Add(line)
                            End If
                        Next

                        nodePSDB.Tag = String.Join(vbCrLf, lines.ToArray())

                    End If

                ElseIf NodeTagUnique <> String.Empty AndAlso NodePSTagUnique = String.Empty Then

                    Dim lines As List(Of String)

                    If nodePS IsNot Nothing Then
                        PSTagLines = nodePS.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        lines = New List(Of String)
                        For Each line As String In PSTagLines
                            lines.Add(line)
                        Next
                        ' Appending to the first entry puts the new line second after the join,
                        ' right below the tag's header line.
                        lines(0) = lines(0) & vbCrLf & NodeTagUnique

                        nodePS.Tag = String.Join(vbCrLf, lines.ToArray())

                    End If
                    If nodePSDB IsNot Nothing Then
                        PSTagLines = nodePSDB.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        lines = New List(Of String)
                        For Each line As String In PSTagLines
                            lines.Add(line)
                        Next
                        lines(0) = lines(0) & vbCrLf & NodeTagUnique

                        nodePSDB.Tag = String.Join(vbCrLf, lines.ToArray())

                    End If

                ElseIf NodeTagUnique <> String.Empty AndAlso NodePSTagUnique <> String.Empty Then

                    ' Both tags have one, so every matching line in each target is overwritten
                    ' with the source's line.
                    If nodePS IsNot Nothing Then

                        PSTagLines = nodePS.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        For Cnt As Integer = 0 To PSTagLines.Length - 1
                            If PSTagLines(Cnt).StartsWith("MBP") OrElse PSTagLines(Cnt).StartsWith("MCP") OrElse PSTagLines(Cnt).StartsWith("ABP") OrElse PSTagLines(Cnt).StartsWith("FleetMap") OrElse PSTagLines(Cnt).StartsWith("BandPlan_P25") OrElse PSTagLines(Cnt).StartsWith("BandPlan_Mot") Then
                                PSTagLines(Cnt) = NodeTagUnique
                            End If
                        Next

                        nodePS.Tag = String.Join(vbCrLf, PSTagLines)

                    End If

                    If nodePSDB IsNot Nothing Then

                        PSTagLines = nodePSDB.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        For Cnt As Integer = 0 To PSTagLines.Length - 1
                            If PSTagLines(Cnt).StartsWith("MBP") OrElse PSTagLines(Cnt).StartsWith("MCP") OrElse PSTagLines(Cnt).StartsWith("ABP") OrElse PSTagLines(Cnt).StartsWith("FleetMap") OrElse PSTagLines(Cnt).StartsWith("BandPlan_P25") OrElse PSTagLines(Cnt).StartsWith("BandPlan_Mot") Then
                                PSTagLines(Cnt) = NodeTagUnique
                            End If
                        Next

                        nodePSDB.Tag = String.Join(vbCrLf, PSTagLines)

                    End If

                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Uses the element replacer of whichever view is open, B first. With neither open it returns
    ''' Nothing, and that value becomes the target's Tag.
    ''' </summary>
    Private Function ReplaceArrayHelper(ByVal ArrayString As String, ByVal Pos As Integer, ByVal ReplaceElement As String) As String
        If Main.DynDB_B IsNot Nothing Then
            Return General.ReplaceArray(ArrayString, Pos, ReplaceElement)
        ElseIf Main.DynDB_C IsNot Nothing Then
            Return Main.DynDB_C.ReplaceArray_C(ArrayString, Pos, ReplaceElement)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Rebuilds TreeViewPS from the selection, then sorts and expands it. The root tag's fourth
    ''' comma- or tab-separated field becomes the window title.
    ''' </summary>
    Private Sub GetPSData1()
        TreeViewPS.Nodes.Clear()
        GetPSReal2()

        If TreeViewPS.Nodes.Count > 0 Then
            DuplicateDetector(TreeViewPS)
            If Main.DynDB_B IsNot Nothing Then
                TreeViewPS.TreeViewNodeSorter = New TreeViewSortAlpha_SitesTop
            ElseIf Main.DynDB_C IsNot Nothing Then
                TreeViewPS.TreeViewNodeSorter = New TreeViewSortAlpha_SitesTop_C
            End If
            TreeViewPS.ExpandAll()
            TreeViewPS.Nodes(0).EnsureVisible()

            Me.Text = "RRDB Differences - " & TreeViewPS.Nodes(0).Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)(3)

            Dim text As String

            'aid
            Dim t1 As String = TreeViewPS.Nodes(0).Tag.ToString
            ' Takes "aid=" or, failing that, "sid=" up to the next tab from the root tag. For
            ' example "aid=12" becomes "aid_12", and GetRRRealFile uses that to name its test
            ' file.
            Dim p1 = t1.IndexOf("aid=")

            If p1 > -1 Then
                text = t1.Substring(p1)
                p1 = text.IndexOf(vbTab)
                If p1 = -1 Then
                    _aid_sid = text
                Else
                    _aid_sid = text.Substring(0, p1)
                End If
            Else
                'sid
                Dim t2 As String = TreeViewPS.Nodes(0).Tag.ToString
                Dim p2 = t2.IndexOf("sid=")
                If p2 > -1 Then
                    text = t2.Substring(p2)
                    p2 = text.IndexOf(vbTab)
                    If p2 = -1 Then
                        _aid_sid = text
                    Else
                        _aid_sid = text.Substring(0, p2)
                    End If
                End If
            End If

            _aid_sid = _aid_sid.Replace("=", "_").Trim

        End If

    End Sub

    ''' <summary>
    ''' Clones the selected system node, walking up to the same system level that
    ''' GetRRIndexesFromPSDBNodes uses. Clones made from the C view have their text and tags
    ''' filtered on the root and two child levels. B clones are added unchanged.
    ''' </summary>
    Private Sub GetPSReal2()
        Dim Node1 As DropDownTreeNode = Nothing

        If Main.DynDB_B IsNot Nothing AndAlso Main.DynDB_B.TreeView101.SelectedNode IsNot Nothing Then
            Select Case Main.DynDB_B.TreeView101.SelectedNode.Level
                Case 0
                    Node1 = CloneTreeNodeToDropDownTreeNode(Main.DynDB_B.TreeView101.SelectedNode, True)
                Case 1
                    Node1 = CloneTreeNodeToDropDownTreeNode(Main.DynDB_B.TreeView101.SelectedNode.Parent, True)
                Case 2
                    Node1 = CloneTreeNodeToDropDownTreeNode(Main.DynDB_B.TreeView101.SelectedNode.Parent.Parent, True)
            End Select
        ElseIf Main.DynDB_C IsNot Nothing AndAlso Main.DynDB_C.TreeView101.SelectedNode IsNot Nothing Then
            Select Case Main.DynDB_C.TreeView101.SelectedNode.Level
                Case 1
                    Node1 = CloneTreeNodeToDropDownTreeNode(Main.DynDB_C.TreeView101.SelectedNode, True)
                Case 2
                    Node1 = CloneTreeNodeToDropDownTreeNode(Main.DynDB_C.TreeView101.SelectedNode.Parent, True)
                Case 3
                    Node1 = CloneTreeNodeToDropDownTreeNode(Main.DynDB_C.TreeView101.SelectedNode.Parent.Parent, True)
            End Select

            If Node1 IsNot Nothing Then
                Node1.Text = General.FilterText(Node1.Text.ToString)
                Node1.Tag = General.FilterNodeTags_C(Node1.Tag.ToString)
                For Each RRNode1 As DropDownTreeNode In Node1.Nodes
                    RRNode1.Text = General.FilterText(RRNode1.Text.ToString)
                    RRNode1.Tag = General.FilterNodeTags_C(RRNode1.Tag.ToString)
                    For Each RRNode2 As DropDownTreeNode In RRNode1.Nodes
                        RRNode2.Text = General.FilterText(RRNode2.Text.ToString)
                        RRNode2.Tag = General.FilterNodeTags_C(RRNode2.Tag.ToString)
                    Next
                Next
            End If

        End If

        If Node1 IsNot Nothing Then
            TreeViewPS.Nodes.Add(Node1)
        End If

    End Sub

    ''' <summary>
    ''' Clears the RR and combined trees, fills TreeViewRR from the service (_TestMode 0) or from a
    ''' test file (_TestMode 1), and when both sides have data merges them and records the
    ''' differences. With any other _TestMode value the RR tree stays empty and nothing further
    ''' happens.
    ''' </summary>
    Private Sub GetRRData1()
        TreeViewRR.Nodes.Clear()
        TreeViewCombined.Nodes.Clear()
        ' Lets the cleared trees repaint before the possibly slow fetch.
        Application.DoEvents()

        Select Case _TestMode

            Case 0
                GetRRReal2()
            Case 1
                GetRRRealFile()

        End Select

        If TreeViewRR.Nodes.Count > 0 Then

            DuplicateDetector(TreeViewRR)
            If Main.DynDB_B IsNot Nothing Then
                TreeViewRR.TreeViewNodeSorter = New TreeViewSortAlpha_SitesTop
            ElseIf Main.DynDB_C IsNot Nothing Then
                TreeViewRR.TreeViewNodeSorter = New TreeViewSortAlpha_SitesTop_C
            End If
            TreeViewRR.ExpandAll()
            TreeViewRR.Nodes(0).EnsureVisible()

            Application.DoEvents()

            ' Started fresh for each comparison, before GetDifferences runs, so results from an
            ' earlier system do not carry over.
            _Differences = New StringBuilder

            If TreeViewPS.Nodes.Count > 0 Then

                ' The merge runs only if the PS side has a root. Otherwise only the RR tree is
                ' shown.
                Dim tvCombined As TreeView = MergeTrees(TreeViewPS, TreeViewRR)

                If tvCombined IsNot Nothing AndAlso tvCombined.Nodes IsNot Nothing AndAlso tvCombined.Nodes.Count > 0 Then
                    TreeViewCombined.Nodes.Add(CloneTreeNodeToDropDownTreeNodeTVCombined(tvCombined.Nodes(0)))
                    If Main.DynDB_B IsNot Nothing Then
                        TreeViewCombined.TreeViewNodeSorter = New TreeViewSortAlpha_SitesTop
                    ElseIf Main.DynDB_C IsNot Nothing Then
                        TreeViewCombined.TreeViewNodeSorter = New TreeViewSortAlpha_SitesTop_C
                    End If

                End If

                GetDifferences()

            End If

            TreeViewCombined.ExpandAll()
            If TreeViewCombined.Nodes.Count > 0 Then
                TreeViewCombined.Nodes(0).EnsureVisible()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Logs in lazily, then aborts if the login failed. Type "7" goes to GetRR_DMROneFreq, and
    ''' every other type, including an empty one, imports the system data through the open view's
    ''' ImportRR.
    ''' </summary>
    Private Sub GetRRReal2()
        Dim rrdata1 As New List(Of String)
        Dim RRTreeView As New TreeView
        Dim RRNode1 As DropDownTreeNode = Nothing

        If _AuthInfo1 Is Nothing OrElse _rr Is Nothing Then
            Login()
        End If

        If _AuthInfo1 Is Nothing OrElse _rr Is Nothing Then
            Return
        End If

        GetRRIndexesFromPSDBNodes()

        If _RRtype <> "7" Then
            GetRRSystem(rrdata1)
            If Main.DynDB_B IsNot Nothing Then
                Main.DynDB_B.ImportRR(rrdata1, RRTreeView, 2, False)
                If RRTreeView.Nodes.Count > 0 Then
                    RRNode1 = CloneTreeNodeToDropDownTreeNode(RRTreeView.Nodes(0), True)
                End If
            ElseIf Main.DynDB_C IsNot Nothing Then
                Main.DynDB_C.ImportRR(rrdata1, String.Empty, String.Empty, RRTreeView, 2, False)
                If RRTreeView.Nodes.Count > 0 AndAlso RRTreeView.Nodes(0).Nodes.Count > 0 Then
                    ' The C import adds an extra top level, so the system node is its first child,
                    ' matching how C selections start at level 1.
                    RRNode1 = CloneTreeNodeToDropDownTreeNode(RRTreeView.Nodes(0).Nodes(0), True)
                End If
            End If
            If RRNode1 IsNot Nothing Then
                TreeViewRR.Nodes.Add(RRNode1)
            End If
        ElseIf _RRtype = "7" Then    'Digital System - One Frequency
            GetRR_DMROneFreq()
        End If

    End Sub

    ''' <summary>
    ''' Test counterpart of GetRRReal2. It reads saved import lines from a Test_RRDBImport folder
    ''' beside bin, named by view and _aid_sid, for example "test_DMA_from_2_aid_12.txt" for B. If
    ''' the file is missing, TreeViewRR stays empty, and type "7" adds nothing in this mode.
    ''' </summary>
    Private Sub GetRRRealFile()
        Dim rrdata1 As New List(Of String)
        Dim RRTreeView As New TreeView
        Dim RRNode1 As DropDownTreeNode = Nothing

        GetRRIndexesFromPSDBNodes()

        If _RRtype <> "7" Then
            Dim lines1() As String
            If Main.DynDB_B IsNot Nothing Then
                Dim fn1 As String = AppDomain.CurrentDomain.BaseDirectory.Replace("bin\", "Test_RRDBImport\") & "test_DMA_from_2_" & _aid_sid & ".txt"
                If System.IO.File.Exists(fn1) Then
                    lines1 = System.IO.File.ReadAllLines(fn1)
                    rrdata1 = New List(Of String)(lines1)
                    ' The last argument is True here and False in GetRRReal2, which is the one
                    ' difference between the two import calls.
                    Main.DynDB_B.ImportRR(rrdata1, RRTreeView, 2, True)
                    If RRTreeView.Nodes.Count > 0 Then
                        RRNode1 = CloneTreeNodeToDropDownTreeNode(RRTreeView.Nodes(0), True)
                    End If
                End If
            ElseIf Main.DynDB_C IsNot Nothing Then
                Dim fn1 As String = AppDomain.CurrentDomain.BaseDirectory.Replace("bin\", "Test_RRDBImport\") & "test_HP_from_2_" & _aid_sid & ".txt"
                If System.IO.File.Exists(fn1) Then
                    lines1 = System.IO.File.ReadAllLines(fn1)
                    rrdata1 = New List(Of String)(lines1)
                    Main.DynDB_C.ImportRR(rrdata1, String.Empty, String.Empty, RRTreeView, 2, True)
                    If RRTreeView.Nodes.Count > 0 AndAlso RRTreeView.Nodes(0).Nodes.Count > 0 Then
                        RRNode1 = CloneTreeNodeToDropDownTreeNode(RRTreeView.Nodes(0).Nodes(0), True)
                    End If
                End If
            End If
            If RRNode1 IsNot Nothing Then
                TreeViewRR.Nodes.Add(RRNode1)
            End If
        End If

    End Sub

End Class
