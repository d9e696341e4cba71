' Rewrites the comma-separated Tag strings of a tree of imported radio systems into the type and
' flavor text each scanner family uses, fetches channel frequencies into that tree, and keeps the
' check boxes and edit text boxes in step with the user's clicks. Each Tag is split on commas (and
' CRLF), and field 0 names the record kind, such as SIN for a system, SIF for a site and CIN for a
' channel. Later fields are read by fixed position. The GetSystemType_ routines share one pattern:
' a system node picks SystemType from its type and flavor codes and writes it at index 2, then its
' SIF children get a flavor at index 2. Option Compare Text makes the =, <> and Select Case string
' tests here case-insensitive, so "sin" or "cnv" take the same branches.
Option Compare Text
Imports com.radioreference.api
Imports System.ComponentModel

Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

    ''' <summary>
    ''' For each node in InNodes, a trunked SIN system gets a type written into its tag, then each
    ''' SIF child gets a flavor. SystemType and Flavor are declared outside the loop and reset only
    ''' when a non-conventional system is met. So for a CNV node or a non-SIN node, the children are
    ''' stamped with whatever the previous trunked system left. There is no P25 case here, so type
    ''' code 8 falls to the Motorola default.
    ''' </summary>
    Friend Sub GetSystemType_BC346XT_BCT15X(ByVal InNodes As System.Windows.Forms.TreeNodeCollection)
        Dim S As String()
        Dim SystemType As String = String.Empty
        Dim Flavor As String = String.Empty

        For Each SysNode As TreeNode In InNodes
            S = SysNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            ' Fields are positional: S(1) sid, S(2) the slot tested for CNV and later rewritten,
            ' S(3) name, S(4) type code, S(5) flavor code, as the message text below labels them.
            ' Non-SIN nodes go straight to the child loop.
            Select Case S(0)
                Case "SIN" 'System
                    Select Case S(2)
                        Case "CNV" 'Conventional System - No Need To Determine Type
                        Case Else
                            ' Reset here so a system that matches no flavor branch, such as EDACS
                            ' SCAT, ends with an empty Flavor instead of the previous system's.
                            SystemType = String.Empty
                            Flavor = String.Empty
                            Select Case S(4)
                                Case "1"   'Motorola
                                    SystemType = "MOT"
                                    Flavor = "MOT"
                                Case "2"   'Edacs
                                    ' Example: S(4)="2" with S(5)="11" gives "EDACS Wide/Narrow"
                                    ' with flavor NARROW. S(5)="22" gives "EDACS SCAT" and leaves
                                    ' Flavor empty, so that system's site tags are not rewritten.
                                    Select Case S(5)
                                        Case "10", "11"  'Edacs Narrow
                                            SystemType = "EDACS Wide/Narrow"
                                            Flavor = "NARROW"
                                        Case "22"  'Edacs SCAT Narrow
                                            SystemType = "EDACS SCAT"
                                        Case Else
                                            SystemType = "EDACS Wide/Narrow"
                                            Flavor = "EDC"
                                    End Select
                                Case "3"  'Line Trunk Radio
                                    SystemType = "LTR"
                                    Flavor = "LTR"
                                Case Else
                                    ' Any other type code is reported with the name, the
                                    ' GetTypeFlavor text and the sid, then falls back to the
                                    ' Motorola codes so the import continues.
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                        "Name:  " & S(3) & vbCrLf &
                                        "System Type:  " & GetTypeFlavor(S(4), S(5)) & vbCrLf &
                                        "sid:   " & S(1) & vbCrLf & vbCrLf &
                                        "Will Import As A Motorola System", False)
                                    SystemType = "MOT"
                                    Flavor = "MOT"
                            End Select
                            ' ReplaceArray gets the tag, index 2 and the chosen type, and its
                            ' result becomes the new tag. Index 2 is the same field compared with
                            ' CNV above.
                            SysNode.Tag = ReplaceArray(SysNode.Tag.ToString, 2, SystemType)
                    End Select
            End Select
            ' Children are visited for every node in InNodes, conventional ones included, using
            ' the SystemType and Flavor left by the branch above.
            For Each SubNode As TreeNode In SysNode.Nodes
                S = SubNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                Select Case S(0)
                    Case "SIF"
                        ' Only Motorola systems choose a flavor per site: field 7 equal to "1"
                        ' gives SPL, and anything else gives MOT. For other types, the
                        ' system-level Flavor is reused for each site.
                        If SystemType = "MOT" Then
                            If S(7) = "1" Then  'Trunk Tracking
                                Flavor = "SPL"
                            Else
                                Flavor = "MOT"
                            End If
                        End If
                        ' An empty flavor (EDACS SCAT, or no trunked system seen yet) leaves the
                        ' site tag unchanged.
                        If Flavor <> String.Empty Then
                            SubNode.Tag = ReplaceArray(SubNode.Tag.ToString, 2, Flavor)
                        End If
                End Select
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same flow as GetSystemType_BC346XT_BCT15X with one more type: code 8 maps to "P25 Standard
    ''' Trunk" with flavor P25S instead of the Motorola fallback.
    ''' </summary>
    Friend Sub GetSystemType_BCD396XT_BCD996XT(ByVal InNodes As System.Windows.Forms.TreeNodeCollection)
        Dim S As String()
        Dim SystemType As String = String.Empty
        Dim Flavor As String = String.Empty

        For Each SysNode As TreeNode In InNodes
            S = SysNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case S(0)
                Case "SIN" 'System
                    Select Case S(2)
                        Case "CNV" 'Conventional System - No Need To Determine Type
                        Case Else
                            SystemType = String.Empty
                            Flavor = String.Empty
                            ' Type codes 1, 2, 3 and 8 are handled here. Anything else is reported
                            ' and imported as Motorola.
                            Select Case S(4)
                                Case "1"   'Motorola
                                    SystemType = "MOT"
                                    Flavor = "MOT"
                                Case "2"   'Edacs
                                    Select Case S(5)
                                        Case "10", "11"  'Edacs Narrow
                                            SystemType = "EDACS Wide/Narrow"
                                            Flavor = "NARROW"
                                        Case "22"  'Edacs SCAT Narrow
                                            SystemType = "EDACS SCAT"
                                        Case Else
                                            SystemType = "EDACS Wide/Narrow"
                                            Flavor = "EDC"
                                    End Select
                                Case "3"  'Line Trunk Radio
                                    SystemType = "LTR"
                                    Flavor = "LTR"
                                Case "8"  'P25 Phase 1
                                    SystemType = "P25 Standard Trunk"
                                    Flavor = "P25S"
                                Case Else
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                        "Name:  " & S(3) & vbCrLf &
                                        "System Type:  " & GetTypeFlavor(S(4), S(5)) & vbCrLf &
                                        "sid:   " & S(1) & vbCrLf & vbCrLf &
                                        "Will Import As A Motorola System", False)
                                    SystemType = "MOT"
                                    Flavor = "MOT"
                            End Select
                            SysNode.Tag = ReplaceArray(SysNode.Tag.ToString, 2, SystemType)
                    End Select
            End Select
            For Each SubNode As TreeNode In SysNode.Nodes
                S = SubNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                Select Case S(0)
                    Case "SIF"
                        If SystemType = "MOT" Then
                            If S(7) = "1" Then  'Trunk Tracking
                                Flavor = "SPL"
                            Else
                                Flavor = "MOT"
                            End If
                        End If
                        If Flavor <> String.Empty Then
                            SubNode.Tag = ReplaceArray(SubNode.Tag.ToString, 2, Flavor)
                        End If
                End Select
            Next
        Next
    End Sub
    ''' <summary>
    ''' Extends the BCD396XT mapping with type codes 11 and 12, each refined by the flavor code in
    ''' S(5). Site flavor handling is unchanged.
    ''' </summary>
    Friend Sub GetSystemType_BCD325P2_BCD996P2(ByVal InNodes As System.Windows.Forms.TreeNodeCollection)
        Dim S As String()
        Dim SystemType As String = String.Empty
        Dim Flavor As String = String.Empty

        For Each SysNode As TreeNode In InNodes
            S = SysNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case S(0)
                Case "SIN" 'System
                    Select Case S(2)
                        Case "CNV" 'Conventional System - No Need To Determine Type
                        Case Else
                            SystemType = String.Empty
                            Flavor = String.Empty
                            Select Case S(4)
                                Case "1"   'Motorola
                                    SystemType = "MOT"
                                    Flavor = "MOT"
                                Case "2"   'Edacs
                                    Select Case S(5)
                                        Case "10", "11"  'Edacs Narrow
                                            SystemType = "EDACS Wide/Narrow"
                                            Flavor = "NARROW"
                                        Case "22"  'Edacs SCAT Narrow
                                            SystemType = "EDACS SCAT"
                                        Case Else
                                            SystemType = "EDACS Wide/Narrow"
                                            Flavor = "EDC"
                                    End Select
                                Case "3"  'Line Trunk Radio
                                    SystemType = "LTR"
                                    Flavor = "LTR"
                                Case "8"  'P25 Phase 1
                                    SystemType = "P25 Standard Trunk"
                                    Flavor = "P25S"
                                ' Example: S(4)="11" with S(5)="36" or "44" gives "NXDN IDAS",
                                ' while "42" or any other value gives "NXDN Trunk". The flavor is
                                ' NXDN in every case.
                                Case "11"  '###### BCD996P2 ######
                                    Select Case S(5)
                                        Case "36"
                                            SystemType = "NXDN IDAS"
                                            Flavor = "NXDN"
                                        Case "42"
                                            SystemType = "NXDN Trunk"
                                            Flavor = "NXDN"
                                        Case "44"
                                            SystemType = "NXDN IDAS"
                                            Flavor = "NXDN"
                                        Case Else
                                            SystemType = "NXDN Trunk"
                                            Flavor = "NXDN"
                                    End Select
                                ' Code 12 with flavor 43 becomes "DMR One-Freq Trunk" with flavor
                                ' DMR. Every other flavor becomes "MotoTRBO" with flavor TRBO.
                                Case "12"  '###### BCD996P2 ######
                                    Select Case S(5)
                                        Case "43"
                                            SystemType = "DMR One-Freq Trunk"
                                            Flavor = "DMR"
                                        Case Else
                                            SystemType = "MotoTRBO"
                                            Flavor = "TRBO"
                                    End Select
                                Case Else
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                        "Name:  " & S(3) & vbCrLf &
                                        "System Type:  " & GetTypeFlavor(S(4), S(5)) & vbCrLf &
                                        "sid:   " & S(1) & vbCrLf & vbCrLf &
                                        "Will Import As A Motorola System", False)
                                    SystemType = "MOT"
                                    Flavor = "MOT"
                            End Select
                            SysNode.Tag = ReplaceArray(SysNode.Tag.ToString, 2, SystemType)
                    End Select
            End Select
            For Each SubNode As TreeNode In SysNode.Nodes
                S = SubNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                Select Case S(0)
                    Case "SIF"
                        If SystemType = "MOT" Then
                            If S(7) = "1" Then  'Trunk Tracking
                                Flavor = "SPL"
                            Else
                                Flavor = "MOT"
                            End If
                        End If
                        If Flavor <> String.Empty Then
                            SubNode.Tag = ReplaceArray(SubNode.Tag.ToString, 2, Flavor)
                        End If
                End Select
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same walk, but it writes a different vocabulary of mixed-case names such as "Motorola" and
    ''' "Edacs". Flavor is set only for Motorola, EDACS and the fallback. LTR, P25, NXDN and DMR
    ''' systems leave Flavor empty, so their site tags are not rewritten.
    ''' </summary>
    Friend Sub GetSystemType_BCD436HP_BCD536HP(ByVal InNodes As System.Windows.Forms.TreeNodeCollection)
        Dim S As String()
        Dim SystemType As String = String.Empty
        Dim Flavor As String = String.Empty

        For Each SysNode As TreeNode In InNodes
            S = SysNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case S(0)
                Case "SIN" 'System
                    Select Case S(2)
                        Case "CNV" 'Conventional System - No Need To Determine Type
                        Case Else
                            SystemType = String.Empty
                            Flavor = String.Empty
                            Select Case S(4)
                                Case "1"   'Motorola
                                    SystemType = "Motorola"
                                    Flavor = "Standard"
                                Case "2"   'Edacs
                                    SystemType = "Edacs"
                                    ' EDACS keeps a single type and carries the width in Flavor:
                                    ' S(5) "10" or "11" gives Narrow, and anything else gives
                                    ' Wide.
                                    Select Case S(5)
                                        Case "10", "11"  'Edacs Narrow
                                            Flavor = "Narrow"
                                        Case Else
                                            Flavor = "Wide"
                                    End Select
                                Case "3"  'Line Trunk Radio
                                    SystemType = "Ltr"
                                Case "8"  'P25
                                    ' Flavor code 30 selects "P25X2_TDMA", and any other P25
                                    ' flavor becomes "P25Standard".
                                    Select Case S(5)
                                        Case "30"
                                            SystemType = "P25X2_TDMA"
                                        Case Else
                                            SystemType = "P25Standard"
                                    End Select
                                Case "11"
                                    Select Case S(5)
                                        Case "36"
                                            SystemType = "Nxdn_IDAS_D"
                                        Case "42"
                                            SystemType = "Nxdn_NEXEDGE"
                                        Case "44"
                                            SystemType = "Nxdn_IDAS_C"
                                        Case Else
                                            SystemType = "Nxdn"
                                    End Select
                                Case "12"
                                    Select Case S(5)
                                        Case "43"
                                            SystemType = "DmrOneFrequency"
                                        Case Else
                                            SystemType = "MotoTrbo"
                                    End Select
                                Case Else
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                        "Name:  " & S(3) & vbCrLf &
                                        "System Type:  " & GetTypeFlavor(S(4), S(5)) & vbCrLf &
                                        "sid:   " & S(1) & vbCrLf & vbCrLf &
                                        "Will Import As A Motorola System", False)
                                    SystemType = "Motorola"
                                    Flavor = "Standard"
                            End Select
                            SysNode.Tag = ReplaceArray(SysNode.Tag.ToString, 2, SystemType)
                    End Select
            End Select
            For Each SubNode As TreeNode In SysNode.Nodes
                S = SubNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                Select Case S(0)
                    Case "SIF"
                        ' The test uses "Motorola", this routine's own spelling. The per-site
                        ' flavor is Sprinter when field 7 is "1" and Standard otherwise.
                        If SystemType = "Motorola" Then
                            If S(7) = "1" Then  'Trunk Tracking
                                Flavor = "Sprinter"
                            Else
                                Flavor = "Standard"
                            End If
                        End If
                        If Flavor <> String.Empty Then
                            SubNode.Tag = ReplaceArray(SubNode.Tag.ToString, 2, Flavor)
                        End If
                End Select
            Next
        Next
    End Sub
    ''' <summary>
    ''' Handles only type codes 8, 11 and 12. A P25 system raises a message and keeps an empty type,
    ''' and any unlisted code also gets an empty type. In both cases ReplaceArray is still called at
    ''' index 2 with that empty string. Site children are not visited and no flavor is set.
    ''' </summary>
    Private Sub GetSystemType_BCD160DN_BCD260DN(ByVal InNodes As System.Windows.Forms.TreeNodeCollection)
        Dim S As String()
        Dim SystemType As String = String.Empty
        Dim Flavor As String = String.Empty

        For Each SysNode As TreeNode In InNodes
            S = SysNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case S(0)
                Case "SIN" 'System
                    Select Case S(2)
                        Case "CNV" 'Conventional System - No Need To Determine Type
                        Case Else
                            SystemType = String.Empty
                            Select Case S(4)
                                Case "8"  'P25 Phase 1
                                    Message(Me, "P25 Channels Not Supported By Scanner" & vbCrLf & vbCrLf &
                                            "Name:  " & S(3), False)
                                Case "11"  'NXDN
                                    SystemType = "NXDN"
                                Case "12"  'DMR
                                    SystemType = "DMR"
                            End Select
                            SysNode.Tag = ReplaceArray(SysNode.Tag.ToString, 2, SystemType)
                    End Select
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Recursively walks the tree. For each level-1 node, it fetches frequencies by the number in
    ''' tag field 1 and adds one CIN child per frequency. On Error Resume Next makes a failed call
    ''' or bad field carry on at the next statement instead of stopping the walk. Without AuthInfo1
    ''' nothing is fetched.
    ''' </summary>
    Friend Sub EnumerateTreeViewGetFrequencies(ByVal nodecollection As System.Windows.Forms.TreeNodeCollection)
        Dim Freqs As com.radioreference.api.freq()
        Dim frq As String
        Dim name As String
        Dim TagParts2 As String()
        Dim ChannelNode As TreeNode
        Dim Node As TreeNode
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        For Each Node In nodecollection
            ' DoEvents lets the form repaint and handle input between nodes while the lookups run,
            ' so user events can run in the middle of the walk.
            Application.DoEvents()
            If Node.Tag Is Nothing Then Continue For
            If Node.Level = 1 Then  'Trunked Channels
                ' Only tags with more than three comma fields are used, and field 1 must convert
                ' with CInt.
                TagParts2 = CStr(Node.Tag).Split(","c)
                If TagParts2 IsNot Nothing Then
                    If TagParts2.Length > 3 Then

                        ' Cleared first so that, under Resume Next, a failed call leaves Nothing
                        ' instead of the previous node's frequencies, which would otherwise be
                        ' added again.
                        Freqs = Nothing
                        Freqs = rr.getSubcatFreqs(CInt(TagParts2(1)), AuthInfo1)

                        If Freqs IsNot Nothing Then
                            For i = 0 To Freqs.Length - 1
                                frq = RemoveAfterChar(CChar("."), Freqs(i).out.ToString)
                                Dim RRName As String = String.Empty

                                ' CheckBox1 picks which text leads. Unchecked prefers alpha and
                                ' falls back to descr; checked prefers descr and falls back to
                                ' alpha. RRName keeps the preferred text even when it was blank
                                ' and the fallback was used.
                                If Not CheckBox1.Checked Then
                                    name = FilterText(Freqs(i).alpha)
                                    RRName = name
                                    If name.Trim = String.Empty Then
                                        name = FilterText(Freqs(i).descr)
                                    End If
                                Else
                                    name = FilterText(Freqs(i).descr)
                                    RRName = name
                                    If name.Trim = String.Empty Then
                                        name = FilterText(Freqs(i).alpha)
                                    End If
                                End If
                                ' Cut to MaxTextLength characters before trimming, so leading
                                ' spaces count toward the limit. A result that is still empty
                                ' becomes "Unnamed Channel".
                                name = Mid(name, 1, MaxTextLength).Trim
                                If name = String.Empty Then name = "Unnamed Channel"

                                Dim ParentNode As TreeNode = Node.Parent
                                Dim scid As String = ParentNode.Tag.ToString.Split(","c)(1)
                                ChannelNode = New TreeNode
                                ' After a split on commas, "RR=7" lands at position 11, "scid="
                                ' plus the scid at 12, "fid=" plus the fid at 13, and enc at 14. A
                                ' comma inside name or any other value would shift every later
                                ' position.
                                ChannelNode.Tag = "CIN,"  '0
                                ChannelNode.Tag &= Freqs(i).fid & ","  '1
                                ChannelNode.Tag &= name & ","  '2
                                ChannelNode.Tag &= frq & ","   '3
                                ChannelNode.Tag &= Freqs(i).tone & ","  '4
                                ChannelNode.Tag &= Freqs(i).mode & ","  '5
                                ChannelNode.Tag &= RRName & "," '6
                                ' Only the first tag's id is stored. With no tags the field is
                                ' empty but still present, so later positions do not move.
                                ChannelNode.Tag &= If(Freqs(i).tags IsNot Nothing AndAlso Freqs(i).tags.Length > 0, CStr(Freqs(i).tags(0).tagId), String.Empty) & "," '7
                                ChannelNode.Tag &= Freqs(i).colorCode & "," '8
                                ChannelNode.Tag &= Freqs(i).slot & "," '9
                                ChannelNode.Tag &= Freqs(i).tg & "," '10
                                ChannelNode.Tag &= "RR=7" & ",scid=" '11
                                ChannelNode.Tag &= Freqs(i).scid & ",fid=" & Freqs(i).fid & "," & Freqs(i).enc  '12
                                TreeNodeText(name, ChannelNode)
                                Node.Nodes.Add(ChannelNode)
                            Next
                        End If
                    End If
                End If
            End If
            ' Recursion also enters the CIN nodes just added under a level-1 node. They sit at
            ' level 2, so no fetch happens for them.
            If Node.Nodes.Count > 0 Then
                EnumerateTreeViewGetFrequencies(Node.Nodes)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Maps an 8-character code letter by letter. A-I become 1-9, J K M O Q become A-E, and any
    ''' other character, including L, N, P and digits, becomes 0. Example: "ABJQ0L00" gives
    ''' "12AE0000". Input whose trimmed length is not 8 returns "00000000". The loop walks the
    ''' untrimmed input, so surrounding spaces each add a 0. Option Compare Text lets lowercase
    ''' letters match as well.
    ''' </summary>
    Friend Shared Function ConvertFleetmap(str1 As String) As String
        If str1.Trim.Length <> 8 Then Return "00000000"
        Dim ReturnString As String = String.Empty
        Dim strx As String
        For Each strx In str1
            Select Case strx
                Case "A"
                    ReturnString &= "1"
                Case "B"
                    ReturnString &= "2"
                Case "C"
                    ReturnString &= "3"
                Case "D"
                    ReturnString &= "4"
                Case "E"
                    ReturnString &= "5"
                Case "F"
                    ReturnString &= "6"
                Case "G"
                    ReturnString &= "7"
                Case "H"
                    ReturnString &= "8"
                Case "I"
                    ReturnString &= "9"
                Case "J"
                    ReturnString &= "A"
                Case "K"
                    ReturnString &= "B"
                Case "M"
                    ReturnString &= "C"
                Case "O"
                    ReturnString &= "D"
                Case "Q"
                    ReturnString &= "E"
                Case Else
                    ReturnString &= "0"
            End Select
        Next
        Return ReturnString
    End Function
    ''' <summary>
    ''' Propagates a check change by tree level. A root passes its state to its children and
    ''' grandchildren. A category passes it to its children and, when checked, checks its parent. A
    ''' system, when checked, checks its parent and grandparent. Unchecking never clears ancestors,
    ''' so a parent stays checked after all its children are cleared.
    ''' </summary>
    Private Sub Check_Uncheck_Nodes(TreeNode1 As System.Windows.Forms.TreeNode)
        Dim Node As TreeNode
        Dim Node1 As TreeNode
        Select Case TreeNode1.Level
            Case 0  'Root Node
                For Each Node In TreeNode1.Nodes
                    Node.Checked = TreeNode1.Checked
                    For Each Node1 In Node.Nodes
                        Node1.Checked = Node.Checked
                    Next
                Next
            Case 1  'Category Node
                For Each Node In TreeNode1.Nodes
                    Node.Checked = TreeNode1.Checked
                Next
                If TreeNode1.Checked Then TreeNode1.Parent.Checked = True
            Case 2  'System Node
                If TreeNode1.Checked Then
                    TreeNode1.Parent.Checked = True
                    TreeNode1.Parent.Parent.Checked = True
                End If
        End Select
    End Sub
    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

    End Sub
    ''' <summary>
    ''' Shows the selected node's fields in two text boxes. TextBox2 gets the name, and its Tag
    ''' records the field index the name came from: 3 for SIN, GIN and SIF, 2 for CIN and TIN.
    ''' TextBox1 gets a kind-specific field. TFQ nodes clear and disable the boxes. Any other kind
    ''' leaves them as they were but re-enables TextBox2.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Under Resume Next, a tag shorter than the index being read skips only that assignment,
        ' so the box keeps its earlier text.
        On Error Resume Next
        If e Is Nothing Then Exit Sub
        If e.Node.Tag Is Nothing Then Exit Sub
        Dim S As String() = e.Node.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
        Dim Site As String() = Nothing
        Dim County As String() = Nothing
        Dim Channels As String() = Nothing
        TextBox2.Enabled = True
        Select Case S(0)
            Case "SIN"
                ' A conventional system shows field 4, and a trunked one shows field 17.
                Select Case S(2)
                    Case "CNV"
                        TextBox1.Text = S(4)
                        TextBox2.Text = S(3)
                        TextBox2.Tag = 3
                    Case Else
                        TextBox1.Text = S(17)
                        TextBox2.Text = S(3)
                        TextBox2.Tag = 3
                End Select
            Case "GIN"
                TextBox1.Text = S(7)
                TextBox2.Text = S(3)
                TextBox2.Tag = 3
            Case "SIF"
                TextBox1.Text = S(16)
                TextBox2.Text = S(3)
                TextBox2.Tag = 3
            Case "CIN"
                TextBox1.Text = S(6)
                TextBox2.Text = S(2)
                TextBox2.Tag = 2
            Case "TIN"
                TextBox1.Text = S(6)
                TextBox2.Text = S(2)
                TextBox2.Tag = 2
            Case "TFQ"
                TextBox1.Text = String.Empty
                TextBox2.Text = String.Empty
                TextBox2.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Selects the node under the pointer on mouse down instead of waiting for the click to finish.
    ''' The static tq keeps the hash code of the last node handled across calls, so a repeated press
    ''' on that node skips the SelectedNode assignment.
    ''' </summary>
    Private Sub TreeView1_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseDown
        Static tq As Integer
        Dim clickedNode As TreeNode

        ' Directly select the node the user clicks on.
        clickedNode = TreeView1.GetNodeAt(e.X, e.Y)
        ' Do the select.
        If clickedNode IsNot Nothing Then
            ' Presses more than 14 pixels left of the node's text bounds are ignored and do not
            ' update tq.
            If e.X > clickedNode.Bounds.X - 14 Then
                If tq <> clickedNode.GetHashCode Then
                    TreeView1.SelectedNode = clickedNode
                End If
                tq = clickedNode.GetHashCode
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only user actions cascade. The Checked changes made inside Check_Uncheck_Nodes raise
    ''' AfterCheck again with Action Unknown, and this test stops those from cascading in turn.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck
        If e.Action = TreeViewAction.ByKeyboard OrElse e.Action = TreeViewAction.ByMouse Then Check_Uncheck_Nodes(e.Node)

    End Sub
End Class
