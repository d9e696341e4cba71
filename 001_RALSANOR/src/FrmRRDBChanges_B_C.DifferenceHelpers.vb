' Finds and formats differences between two trees of radio programming records, and copies nodes
' between plain TreeNode and DropDownTreeNode trees. GetDifferencesGroup builds a text block for a
' group or site node by calling GetFleetMapBandPlanLines, which uses GetTypeLine and
' ConditionBandPlan to normalise and compare fleet map and band plan lines. Each change is
' recorded in the compared node's ImageKey and SelectedImageKey and in the shared _Differences
' buffer. CloneTreeNodeToDropDownTreeNodeTVCombined turns those ImageKey prefixes into node types,
' which GetDifferences scans to set the status label, and the shared functions turn raw tone
' fields into display text. Option Compare Text makes = and Select Case string tests
' case-insensitive, while StartsWith and Replace keep their own case rules.
Option Compare Text

Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

#Region "Methods"

#Region "GetDifference"

    ''' <summary>
    '''   Gets the differences.
    ''' </summary>
    ''' <param name="DataRR">The data rr.</param>
    ''' <param name="node1">The node1.</param>
    ''' <param name="node1PSRR">The node1PSRR.</param>
    ''' <param name="Differences">The differences.</param>
    ''' <param name="SystemTypeRR">The system type rr.</param>
    ''' <param name="systemNameRR">The system name rr.</param>
    ''' <remarks>Called for the Group nodes (GIN, SIF, SInfo, Site, C-Group and T-Group), to find the differences for rhe node and its children.</remarks>
    Private Sub GetDifferencesGroup(ByVal DataRR() As String, ByVal node1 As DropDownTreeNode, ByVal node1PSRR As DropDownTreeNode, ByRef Differences As String, ByVal SystemTypeRR As String, ByVal systemNameRR As String)
        ' The node's Tag holds comma or tab separated fields, so DataArray lines up field by field
        ' with DataRR for the site-type check below.
        Dim DataArray() As String = node1.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)
        ' Collects dash-terminated tokens naming what differs: a bare field index such as "2-" for
        ' the site type, and "C=n-" for a band plan line, where n is the line number set by
        ' GetTypeLine.
        Dim ReplaceIndex As String = String.Empty
        Dim index As Integer
        ' DataRR(0) picks the record kind, and each case first writes a header line from
        ' DataRR(3), so DataRR needs at least four fields. GIN and the two Department kinds add
        ' nothing after the header.
        Select Case DataRR(0)
            Case "GIN"
                Differences = "Group: " & DataRR(3) & vbCrLf
            Case "SIF"
                Differences = "Site: " & DataRR(3) & vbCrLf
                index = 2
                ' The length guards stop the comparison when either record is too short, so a
                ' missing site-type field never counts as a change.
                If DataArray.Length > index AndAlso DataRR.Length > index AndAlso DataArray(index) <> DataRR(index) Then
                    Differences &= vbTab & vbTab & "Site Type: ProScan " & DataArray(index) & " - RRDB " & DataRR(index) & vbCrLf
                    ReplaceIndex &= index.ToString & "-"
                End If
                ' The SIF and Site cases also compare fleet map and band plan lines between the
                ' two nodes' Tags. This can append more lines and "C=" tokens.
                GetFleetMapBandPlanLines(node1.Tag.ToString, node1PSRR.Tag.ToString, ReplaceIndex, Differences, vbTab & vbTab)

            Case "Site"
                Differences = "Site: " & DataRR(3) & vbCrLf
                GetFleetMapBandPlanLines(node1.Tag.ToString, node1PSRR.Tag.ToString, ReplaceIndex, Differences, vbTab & vbTab)

            Case "C-Group", "T-Group"
                Differences = "Department: " & DataRR(3) & vbCrLf
        End Select


        ' The header holds one vbCrLf and every detail line adds another, so only nodes with at
        ' least one real difference get marked and collected.
        If Common_PS_RF.CountChar(Differences, vbCrLf) > 1 Then
            ' The "CHANGE-" prefix is what CloneTreeNodeToDropDownTreeNodeTVCombined later tests
            ' to mark the node as Different. The full text follows it in the key.
            node1PSRR.ImageKey = "CHANGE-" & Differences
            ' Packs node1's own key, its hash code and the replace tokens into one dash-joined
            ' string, so the changed fields and the source node stay tied to the compared node.
            node1PSRR.SelectedImageKey = node1.SelectedImageKey & "-" & node1.GetHashCode & "-" & ReplaceIndex
            ' Writes the system heading into the shared buffer only the first time a changed node
            ' of that system is found, so several groups share one heading.
            If _Differences.ToString.IndexOf("System: " & systemNameRR & vbCrLf) = -1 Then _Differences.Append("System: " & systemNameRR & vbCrLf)
            _Differences.Append(Differences)
        End If

    End Sub
    ''' <summary>
    ''' Plain equality, which under Option Compare Text ignores letter case.
    ''' </summary>
    Private Function FreqCompare(ByVal FreqA As String, ByVal FreqB As String) As Boolean
        If FreqA = FreqB Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Cuts the string before the "GS" marker, dropping one more character in front of it, so
    ''' "X,GS..." gives "X". Input without "GS" comes back unchanged.
    ''' </summary>
    Private Function FilterGroupSiteIndexesFromSystems(ByVal InStr As String) As String
        'if group or site data is in then we must remove it from the system record as it will confuse the changes

        Dim GroupIndex As Integer = InStr.IndexOf("GS")

        If GroupIndex > -1 Then
            InStr = InStr.Substring(0, GroupIndex - 1)
        End If

        Return InStr

    End Function

#Region "GetDifferentBandPlan"
    ''' <summary>
    ''' Compares three line types chosen by which dynamic database is loaded: MBP, MCP and ABP when
    ''' DynDB_B is set, or FleetMap and the two BandPlan kinds when only DynDB_C is set. With
    ''' neither set, it only re-indents differences.
    ''' </summary>
    Private Sub GetFleetMapBandPlanLines(ByVal LinePS As String, ByVal LineRR As String, ByRef replaceIndex As String, ByRef differences As String, ByVal Tabs As String)
        Dim ProScanBP As String
        Dim Line As Integer
        If Main.DynDB_B IsNot Nothing Then
            ' Reset before every call, because GetTypeLine leaves Line untouched when neither side
            ' has a matching line. A -1 then means no "C=" token is added.
            Line = -1
            ProScanBP = GetTypeLine(LinePS, LineRR, Line, "MBP")
            If ProScanBP <> String.Empty Then
                differences &= ProScanBP
                If Line <> -1 Then replaceIndex &= "C=" & Line.ToString & "-"
            End If

            Line = -1
            ProScanBP = GetTypeLine(LinePS, LineRR, Line, "MCP")
            If ProScanBP <> String.Empty Then
                differences &= ProScanBP
                If Line <> -1 Then replaceIndex &= "C=" & Line.ToString & "-"
            End If

            Line = -1
            ProScanBP = GetTypeLine(LinePS, LineRR, Line, "ABP")
            If ProScanBP <> String.Empty Then
                differences &= ProScanBP
                If Line <> -1 Then replaceIndex &= "C=" & Line.ToString & "-"
            End If

        ElseIf Main.DynDB_C IsNot Nothing Then
            Line = -1
            ProScanBP = GetTypeLine(LinePS, LineRR, Line, "FleetMap")
            If ProScanBP <> String.Empty Then
                differences &= ProScanBP
                If Line <> -1 Then replaceIndex &= "C=" & Line.ToString & "-"
            End If

            Line = -1
            ProScanBP = GetTypeLine(LinePS, LineRR, Line, "BandPlan_P25")
            If ProScanBP <> String.Empty Then
                differences &= ProScanBP
                If Line <> -1 Then replaceIndex &= "C=" & Line.ToString & "-"
            End If

            Line = -1
            ProScanBP = GetTypeLine(LinePS, LineRR, Line, "BandPlan_Mot")
            If ProScanBP <> String.Empty Then
                differences &= ProScanBP
                If Line <> -1 Then replaceIndex &= "C=" & Line.ToString & "-"
            End If
        End If
        ' Every vbCrLf in the whole block gets Tabs after it, including the header written by the
        ' caller. The lines that follow are indented, and a trailing vbCrLf leaves Tabs at the
        ' end.
        differences = differences.Replace(vbCrLf, vbCrLf & Tabs)
    End Sub
    ''' <summary>
    ''' Finds the line starting with BandPlanType on each side, keeps its fields from the third on,
    ''' and returns a two-line report when the normalised values differ. Otherwise it returns an
    ''' empty string.
    ''' </summary>
    Private Function GetTypeLine(ByVal LinesPS As String, ByVal LinesRR As String, ByRef Line As Integer, ByVal BandPlanType As String) As String
        ' The inputs are multi-line Tag texts. Each line is a record whose first two fields are
        ' dropped before comparing.
        Dim LinesPSArray() As String = LinesPS.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim LinesRRArray() As String = LinesRR.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim LinesPSTemp As String = String.Empty
        Dim LinesRRTemp As String = String.Empty

        '2. Loop through source array
        Dim BP() As String
        For i As Integer = 0 To LinesPSArray.Length - 1
            If LinesPSArray(i).StartsWith(BandPlanType) Then
                BP = LinesPSArray(i).Split(New String() {",", vbTab}, StringSplitOptions.None)
                ' "MBP,1,851,12,5" becomes "851,12,5". If several lines match, the last one wins.
                LinesPSTemp = String.Join(",", BP, 2, BP.Length - 2)
                Line = i
            End If
        Next

        '2. Loop through source array
        For i As Integer = 0 To LinesRRArray.Length - 1
            If LinesRRArray(i).StartsWith(BandPlanType) Then
                BP = LinesRRArray(i).Split(New String() {",", vbTab}, StringSplitOptions.None)
                LinesRRTemp = String.Join(",", BP, 2, BP.Length - 2)
                ' The database side's index overwrites any index from the first loop, so Line
                ' points at the database line when one exists and at the first side's line
                ' otherwise.
                Line = i
            End If
        Next
        If BandPlanType = "FleetMap" Then
            ' Fleet maps skip ConditionBandPlan. Both sides drop every "0" character before
            ' comparing, so "0" against an empty side counts as equal.
            If LinesPSTemp.Replace("0", String.Empty).Trim <> LinesRRTemp.Replace("0", String.Empty).Trim Then
                Return "Fleet Map: " & vbCrLf & "ProScan " & vbTab & LinesPSTemp & vbCrLf & "RRDB " & vbTab & vbTab & LinesRRTemp & vbCrLf
            End If

        Else
            ' Both sides are normalised to the same field layout first, so unused slots and
            ' all-zero plans compare equal to a missing line.
            ConditionBandPlan(LinesPSTemp, BandPlanType)
            ConditionBandPlan(LinesRRTemp, BandPlanType)

            ' Removing every "0" also makes values that differ only in zero digits compare equal.
            ' For example, "851.0125" and "851.125" both become "851.125".
            If LinesPSTemp.Replace("0", String.Empty).Trim <> LinesRRTemp.Replace("0", String.Empty).Trim Then
                Return "Band Plan: " & vbCrLf & "ProScan " & vbTab & LinesPSTemp & vbCrLf & "RRDB " & vbTab & vbTab & LinesRRTemp & vbCrLf
            End If
        End If

        Return String.Empty

    End Function

    ''' <summary>
    ''' Rewrites a band plan in place into fixed-size groups for its type. Unused slots are forced
    ''' to "0", and a plan holding only zeros becomes empty.
    ''' </summary>
    Private Sub ConditionBandPlan(ByRef BandPlan As String, BandPlanType As String)

        ' Empty or missing input stays as it is.
        If String.IsNullOrEmpty(BandPlan) Then Exit Sub
        Dim NewString As String = String.Empty

        Dim BP() As String = BandPlan.Split(New String() {",", vbTab}, StringSplitOptions.None)

        ' Now reconstruct into a String for proper comparison


        Select Case BandPlanType

            ' Groups of four where the second field is dropped. "0,x,5,6,851,y,7,8" gives
            ' "0,0,0,851,7,8", because a group whose first field is blank or all zeros has its
            ' other kept fields forced to "0".
            Case "MCP", "BandPlan_Mot"

                For i As Integer = 0 To BP.Length - 1 Step 4

                    ' An incomplete trailing group is dropped, so the three fields read below
                    ' always exist.
                    If i + 3 < BP.Length Then
                        If BP(i).Replace("0", String.Empty).Trim = String.Empty Then
                            BP(i + 2) = "0" : BP(i + 3) = "0"
                        End If
                        NewString &= BP(i) & "," & BP(i + 2) & "," & BP(i + 3) & ","
                    End If
                Next

            ' Pairs: "0,9,860,3" gives "0,0,860,3". A blank first field zeroes the second.
            Case "ABP", "BandPlan_P25"

                For i As Integer = 0 To BP.Length - 1 Step 2
                    If i + 1 < BP.Length Then
                        If BP(i).Replace("0", String.Empty).Trim = String.Empty Then
                            BP(i + 1) = "0"
                        End If
                        NewString &= BP(i) & "," & BP(i + 1) & ","
                    End If
                Next

            ' Triples are kept whole, and a blank first field zeroes the other two. "0,4,5" gives
            ' "0,0,0".
            Case "MBP"

                For i As Integer = 0 To BP.Length - 1 Step 3
                    If i + 2 < BP.Length Then
                        If BP(i).Replace("0", String.Empty).Trim = String.Empty Then
                            BP(i + 1) = "0"
                            BP(i + 2) = "0"
                        End If
                        NewString &= BP(i) & "," & BP(i + 1) & "," & BP(i + 2) & ","
                    End If
                Next

        End Select

        ' Each group adds a trailing comma, and the last one is removed here.
        If NewString.EndsWith(",") Then NewString = NewString.Substring(0, NewString.Length - 1)

        ' A result of only zeros and commas, such as "0,0,0", becomes empty, so it matches a side
        ' with no line at all. A type not listed above also ends empty.
        If NewString.Replace("0", String.Empty).Replace(",", String.Empty).Trim = String.Empty Then NewString = String.Empty

        BandPlan = NewString
    End Sub

#End Region

    ''' <summary>
    ''' Copies exactly three levels (the node, its children and grandchildren), along with text, tag
    ''' and expanded state. Deeper nodes are not copied.
    ''' </summary>
    Private Function CloneTreeNodeToDropDownTreeNode(ByVal Node As TreeNode, Optional ByVal UseSelectedImageKey As Boolean = True) As DropDownTreeNode

        Dim ddtn As New DropDownTreeNode
        With ddtn
            .Text = Node.Text
            .Tag = Node.Tag
            If Node.IsExpanded Then .Expand() Else .Collapse()
            ' Stores the source node's hash code as text in SelectedImageKey, tying the copy back
            ' to the node it came from.
            If UseSelectedImageKey Then .SelectedImageKey = Node.GetHashCode.ToString()
        End With
        For Each ct As TreeNode In Node.Nodes

            Dim new_ddtn As New DropDownTreeNode
            With new_ddtn
                .Text = ct.Text
                .Tag = ct.Tag
                If ct.IsExpanded Then .Expand() Else .Collapse()
                If UseSelectedImageKey Then .SelectedImageKey = ct.GetHashCode.ToString()
            End With
            ddtn.Nodes.Add(new_ddtn)

            For Each ct1 As TreeNode In ct.Nodes
                Dim new_ddtn1 As New DropDownTreeNode
                With new_ddtn1
                    .Text = ct1.Text
                    .Tag = ct1.Tag
                    If ct1.IsExpanded Then .Expand() Else .Collapse()
                    If UseSelectedImageKey Then .SelectedImageKey = ct1.GetHashCode.ToString()
                End With
                new_ddtn.Nodes.Add(new_ddtn1)
            Next
        Next

        Return ddtn

    End Function 'CloneTreeNodeToDropDownTreeNode


#End Region 'GetDifference

    ''' <summary>
    ''' Copies three levels of the combined tree, keeping both image keys and setting each copy's
    ''' Type from the ImageKey prefix. SkipDefault follows CheckBox6 on every copied node.
    ''' </summary>
    Private Function CloneTreeNodeToDropDownTreeNodeTVCombined(ByVal Node As TreeNode) As DropDownTreeNode


        Dim ddtn As New DropDownTreeNode
        ddtn = New DropDownTreeNode
        With ddtn
            .Text = Node.Text
            .Tag = Node.Tag

            .ImageKey = Node.ImageKey
            .SelectedImageKey = Node.SelectedImageKey
            .SkipDefault = CheckBox6.Checked
            ' The top node only tests for a leading "C", which covers "CHANGE-". Lower levels also
            ' map "ADD" to MissingPS and "DELETE" to MissingRRDB.
            If Node.ImageKey.StartsWith("C") Then .Type = DropDownTreeNode.NodeType.Different
        End With
        For Each ct As TreeNode In Node.Nodes

            Dim new_ddtn As New DropDownTreeNode
            With new_ddtn
                .Text = ct.Text
                .Tag = ct.Tag
                .ImageKey = ct.ImageKey
                .SelectedImageKey = ct.SelectedImageKey
                .SkipDefault = CheckBox6.Checked
                ' StartsWith here is case-sensitive despite Option Compare Text. A key with none
                ' of the three prefixes leaves Type at its default.
                If ct.ImageKey.StartsWith("ADD") Then
                    .Type = DropDownTreeNode.NodeType.MissingPS
                ElseIf ct.ImageKey.StartsWith("DELETE") Then
                    .Type = DropDownTreeNode.NodeType.MissingRRDB
                ElseIf ct.ImageKey.StartsWith("CHANGE") Then
                    .Type = DropDownTreeNode.NodeType.Different
                End If


            End With
            ddtn.Nodes.Add(new_ddtn)

            For Each ct1 As TreeNode In ct.Nodes
                Dim new_ddtn1 As New DropDownTreeNode
                With new_ddtn1
                    .Text = ct1.Text
                    .Tag = ct1.Tag
                    .ImageKey = ct1.ImageKey
                    .SelectedImageKey = ct1.SelectedImageKey
                    .SkipDefault = CheckBox6.Checked
                    If ct1.ImageKey.StartsWith("ADD") Then
                        .Type = DropDownTreeNode.NodeType.MissingPS
                    ElseIf ct1.ImageKey.StartsWith("DELETE") Then
                        .Type = DropDownTreeNode.NodeType.MissingRRDB
                    ElseIf ct1.ImageKey.StartsWith("CHANGE") Then
                        .Type = DropDownTreeNode.NodeType.Different
                    End If


                End With
                new_ddtn.Nodes.Add(new_ddtn1)
            Next
        Next

        Return ddtn

    End Function 'CloneTreeNodeToDropDownTreeNodeTVCombined

    ''' <summary>
    ''' Sets Label3 from the Type values written by CloneTreeNodeToDropDownTreeNodeTVCombined.
    ''' </summary>
    Private Sub GetDifferences()
        Label3.Text = "Differences"
        Label3.Visible = True

        Dim foundDiferences As Boolean = False
        ' Only the top three levels are scanned, and the scan stops at the first node that is not
        ' Regular (the same in both trees).
        For Each node As DropDownTreeNode In TreeViewCombined.Nodes
            If foundDiferences Then Exit For

            If node.Type <> DropDownTreeNode.NodeType.Regular Then foundDiferences = True
            For Each node1 As DropDownTreeNode In node.Nodes
                If foundDiferences Then Exit For

                If node1.Type <> DropDownTreeNode.NodeType.Regular Then foundDiferences = True
                For Each node2 As DropDownTreeNode In node1.Nodes
                    If foundDiferences Then Exit For

                    If node2.Type <> DropDownTreeNode.NodeType.Regular Then foundDiferences = True
                Next node2
            Next node1
        Next node

        If foundDiferences Then
            Label3.Text = "Differences Found"

            ' Only the found case calls FlashLabel. The other outcome just changes the text.
            FlashLabel()
        Else
            Label3.Text = "No Differences Found"
        End If
    End Sub


#End Region 'Methods 

#Region "System.Windows.Forms.TreeNode to DropDownTreeNode"

    ''' <summary>
    ''' Reverse copy, also three levels deep. It copies only text and tag, so image keys, types and
    ''' expanded state are not carried over.
    ''' </summary>
    Private Function CloneDropDownTreeNodeToTreeNode(ByVal Node As DropDownTreeNode) As TreeNode

        Dim ddtn As New TreeNode
        With ddtn
            .Text = Node.Text
            .Tag = Node.Tag
        End With
        For Each ct As DropDownTreeNode In Node.Nodes

            Dim new_ddtn As New TreeNode
            With new_ddtn
                .Text = ct.Text
                .Tag = ct.Tag
                ' The child keys hold the source DropDownTreeNode's hash code as text, in the same
                ' form FindNodeByHashCodeDropDownTreeNode compares against. The root copy gets
                ' none.
                .SelectedImageKey = ct.GetHashCode.ToString
            End With
            ddtn.Nodes.Add(new_ddtn)

            For Each ct1 As DropDownTreeNode In ct.Nodes
                Dim new_ddtn1 As New TreeNode
                With new_ddtn1
                    .Text = ct1.Text
                    .Tag = ct1.Tag
                    .SelectedImageKey = ct1.GetHashCode.ToString()
                End With
                new_ddtn.Nodes.Add(new_ddtn1)
            Next
        Next

        Return ddtn

    End Function 'CloneDropDownTreeNodeToTreeNode 

#End Region ' System.Windows.Forms.TreeNode to DropDownTreeNode 



    ''' <summary>
    ''' Level 1 expands only the given nodes, and zero or less does nothing. The database editors
    ''' open their trees to the level of the options with it.
    ''' </summary>
    Public Shared Sub ExpandToLevel(ByVal nodes As TreeNodeCollection, ByVal level As Integer)
        ' Each recursion step lowers the level by one, so level 2 expands the given nodes and
        ' their children.
        If level > 0 Then
            For Each node As TreeNode In nodes
                node.Expand()
                ExpandToLevel(node.Nodes, level - 1)
            Next node
        End If
    End Sub   'ExpandToLevel

    ''' <summary>
    ''' Depth-first search over four levels for the node whose GetHashCode text equals HashCode. It
    ''' returns the first match, or Nothing when no node in those levels matches.
    ''' </summary>
    Private Function FindNodeByHashCodeDropDownTreeNode(ByVal Nodes As TreeNodeCollection, ByVal HashCode As String) As DropDownTreeNode
        For Each node As DropDownTreeNode In Nodes
            If HashCode = node.GetHashCode.ToString Then Return node
            For Each node1 As DropDownTreeNode In node.Nodes
                If HashCode = node1.GetHashCode.ToString Then Return node1
                For Each node2 As DropDownTreeNode In node1.Nodes
                    If HashCode = node2.GetHashCode.ToString Then Return node2
                    For Each node3 As DropDownTreeNode In node2.Nodes
                        If HashCode = node3.GetHashCode.ToString Then Return node3
                    Next node3
                Next node2
            Next node1
        Next node

        Return Nothing
    End Function 'FindNodeByHashCodeDropDownTreeNode 
    ''' <summary>
    ''' Splits on commas and tabs together. "a,b" &amp; vbTab &amp; "c" with Pos 2 gives "c", and
    ''' Pos 5 gives an empty string.
    ''' </summary>
    Public Function GetElement(ByVal ArrayString As String, ByVal Pos As Integer) As String

        Dim StringArray() As String = ArrayString.Split(New String() {",", vbTab}, StringSplitOptions.None)

        If Pos < StringArray.Length Then
            Return StringArray(Pos)
        Else
            Return String.Empty
        End If

    End Function
    ''' <summary>
    ''' Both flags are cleared first, so any radio model or system type not matched below compares
    ''' neither fleet maps nor band plans.
    ''' </summary>
    Private Sub SetComparesSystem(ByVal SystemType As String, ByRef CompareTRNFleetMap As Boolean, ByRef CompareTRNBandPlan As Boolean)
        ' Set to False if you dont want to process those lines
        CompareTRNFleetMap = False
        CompareTRNBandPlan = False
        Select Case Main._RadioType
            Case Main.RadioType.BCT15, Main.RadioType.BCD996T
                ' Under Option Compare Text these system type cases match regardless of letter
                ' case.
                Select Case SystemType
                    Case "MOT Type 1", "MOT1"
                        CompareTRNFleetMap = True ' Enable Fleet Map Processing for Motorla Type 1 Trunking (no band plans).
                End Select
            Case Main.RadioType.BR330T, Main.RadioType.BCD396T
                Select Case SystemType
                    Case "MOT 800 MHz Standard", "M81S", "M82S", "MOT 800 MHz Splinter", "M81P", "M82P", "MOT 800 MHz Custom", "M81C", "M82C"
                        CompareTRNFleetMap = True ' Enable Fleet Map Processing for Motorla Type 2.5 800MHz Trunking (no band plans).
                    Case "MOT Type 2 VHF", "MV2", "MOT Type 2 UHF", "MU2"
                        CompareTRNBandPlan = True ' Enable Motorla Band Plan Type 2 Processing
                End Select
            Case Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2
                Select Case SystemType
                    Case "MOT"
                        CompareTRNFleetMap = True ' Enable Fleet Map Processing for Motorla Type 1 Trunking (no band plans).
                End Select
            ' These later models have no cases, so both flags stay False for them.
            Case Main.RadioType.BCD436HP

            Case Main.RadioType.BCD536HP

            Case Main.RadioType.SDS100

            Case Main.RadioType.SDS150

            Case Main.RadioType.SDS200

            Case Main.RadioType.SDS100E

            Case Main.RadioType.SDS200E

            Case Main.RadioType.UBCD3600XLT

            Case Main.RadioType.USDS100

            Case Main.RadioType.UBCD436PT

            Case Main.RadioType.UBCD536PT

        End Select
    End Sub
    ''' <summary>
    ''' Turns the tone fields of a comma-split record into display text. Paths that reach no Return,
    ''' such as the "0" and "127" codes, give Nothing.
    ''' </summary>
    Public Shared Function ConvertToneConventionalFrequencies_B(ByVal Data() As String) As String

        Select Case Main._RadioType
            Case Main.RadioType.BCT15, Main.RadioType.BCT15X, Main.RadioType.BR330T, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD396T

                '     CTCSS Ton (Search = 0, list 1 = 1, ..., list 50 = 50) 
                If Data(5) = "0" Then

                ElseIf Data(5) = "127" Then

                Else

                    ' Codes 64 to 127 get a "CTCSS " prefix and 128 to 250 a "DCS " prefix. Other
                    ' numbers and non-numeric codes get only the converted text.
                    Dim NewString As String = General.ImportValidationToneConversion_B(Data(5))

                    ' Add CTCSS in front of this number
                    If Common_PS_RF.IsNumericStr(Data(5)) Then
                        Select Case CInt(Data(5))
                            Case 64 To 127
                                NewString = "CTCSS " & NewString
                            Case 128 To 250
                                NewString = "DCS " & NewString
                        End Select
                    End If

                    Return NewString

                End If

            Case Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996T, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2
                ' The BCD996 wqnts to mess up End Marker so removing
                If Main._RadioType = Main.RadioType.BCD996T Then
                    For i As Integer = 0 To Data.Length - 1
                        ' The array is shared with the caller, so removing the marker here also
                        ' changes the caller's fields.
                        Data(i) = Data(i).Replace(vbCrLf + "NTE", String.Empty)
                    Next
                End If
                ' This group holds the tone mode in Data(17) and the code in Data(18), so records
                ' with 18 or fewer fields give Nothing.
                If Data.Length > 17 Then

                    '     Tone = On (0=Off, 1=On ,2=Search(conv.only)) 
                    '     CTCSS Tone = 0 to 250 x* 

                    If Data(17) = "0" Then

                    ElseIf Data(17) = "1" AndAlso Data(5) = "0" Then

                    ElseIf Data(17) = "1" AndAlso Data(5) = "127" Then

                    ElseIf Data(17) = "1" Then

                        Dim NewString As String = General.ImportValidationToneConversion_B(Data(5))

                        ' Add CTCSS in front of this number
                        If Common_PS_RF.IsNumericStr(Data(5)) Then
                            Select Case CInt(Data(5))
                                Case 64 To 127
                                    NewString = "CTCSS " & NewString
                                Case 128 To 250
                                    NewString = "DCS " & NewString
                            End Select
                        End If

                        Return NewString

                    ElseIf Data.Length > 18 AndAlso Data(17) = "2" AndAlso Data(18) = "SRCH" Then

                    ElseIf Data.Length > 18 AndAlso Data(17) = "2" AndAlso Data(18).StartsWith("100") Then

                        ' Strips "100" and maps hex letters to numbers, so "100B" gives "CC 11".
                        Return "CC " & Data(18).Replace("100", String.Empty).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")

                    ElseIf Data.Length > 18 AndAlso Data(17) = "2" AndAlso Data(18).Equals("3000") Then
                        Return "Area 0"

                    ElseIf Data.Length > 18 AndAlso Data(17) = "2" AndAlso Data(18).Equals("3001") Then
                        Return "Area 1"

                    ElseIf Data.Length > 18 AndAlso Data(17) = "2" AndAlso Data(18).StartsWith("20") Then
                        ' Removes every "20" and reads the rest as hex, so "2005" gives "RAN 5". A
                        ' remainder that is not hex comes back without the "RAN " prefix.
                        Dim NewStr As String = Data(18).Replace("20", String.Empty)

                        If Common_PS_RF.IsNumericHexStr(NewStr) Then
                            Return "RAN " & Convert.ToInt32(NewStr, 16).ToString
                        End If

                        Return NewStr

                    ElseIf Data.Length > 18 AndAlso Data(17) = "2" Then

                        ' Any other search-mode value is shown as a NAC. The more specific
                        ' prefixes above are tested first, so their order matters.
                        Return "NAC " & Data(18)

                    End If

                End If
        End Select

    End Function

    ''' <summary>
    ''' Reads the trunked tone field Data(13): "8195" gives "RAN 3" and "4097" gives "CC 1". Short
    ''' records or other values give Nothing.
    ''' </summary>
    Public Shared Function ConvertToneTrunkingFrequencies_B(ByVal Data() As String) As String

        If Data.Length > 13 Then
            If Data(13).Equals("12288") Then
                Return "Area 0"

            ElseIf Data(13).Equals("12289") Then
                Return "Area 1"

            ElseIf Data(13).StartsWith("8") Then
                If Common_PS_RF.IsNumericStr(Data(13)) Then Return "RAN " & CInt(Data(13)) - 8192

            ElseIf Data(13).StartsWith("4") Then
                If Common_PS_RF.IsNumericStr(Data(13)) Then Return "CC " & CInt(Data(13)) - 4096

            End If
        End If

    End Function

    ''' <summary>
    ''' Select Case True takes the first case that holds, so each ",L=On" case must stay ahead of
    ''' its plain form. For example, "TONE=C100.0,L=On" gives "CTCSS 100.0 L/O".
    ''' </summary>
    Public Shared Function ConvertToneConventionalFrequencies_C(ByVal InStr As String) As String

        Dim NewString As String = String.Empty

        Select Case True

            Case InStr.Trim = String.Empty
                NewString = String.Empty

            ' These equality tests ignore case under Option Compare Text, but the StartsWith tests
            ' below do not.
            Case InStr = "TONE=Srch"
                NewString = String.Empty

            Case InStr = "NAC=Srch"
                NewString = String.Empty

            Case InStr.StartsWith("TONE=C") AndAlso InStr.Contains(",L=On")
                NewString = InStr.Replace("TONE=C", "CTCSS ").Replace(",L=On", String.Empty) & " L/O"

            Case InStr.StartsWith("TONE=C")
                NewString = InStr.Replace("TONE=C", "CTCSS ")

            Case InStr.StartsWith("TONE=D") AndAlso InStr.Contains(",L=On")
                NewString = InStr.Replace("TONE=D", "DCS ").Replace(",L=On", String.Empty) & " L/O"

            Case InStr.StartsWith("TONE=D")
                NewString = InStr.Replace("TONE=D", "DCS ")

            Case InStr.StartsWith("NAC=")
                ' NAC values are left-padded to three characters, so "NAC=2A" gives "NAC 02A".
                NewString = "NAC " & InStr.Replace("NAC=", String.Empty).PadLeft(3, "0"c)

            Case InStr.StartsWith("ColorCode=")
                NewString = InStr.Replace("ColorCode=", "CC ")

            Case InStr.StartsWith("RAN=")
                NewString = InStr.Replace("RAN=", "RAN ")

            Case InStr.StartsWith("Area=")
                NewString = InStr.Replace("Area=", "Area ")

            ' Unrecognised input gives an empty string.
            Case Else

        End Select

        Return NewString

    End Function

End Class 'FrmRRDBChanges_B_C
