' Builds and compares channel, talkgroup and trunk-frequency records held in tree-node tags, using
' comma-separated fields when Main.DynDB_B is loaded and comma- or tab-separated fields when
' Main.DynDB_C is loaded. DynDB_B is always tested first. DuplicateDetector and the three compare
' functions pick fields by record kind and system type in the same layout-specific way, and
' TGIDCondition normalises talkgroup text for both. GetRRSystem and GetRR_DMROneFreq fetch data
' from the com.radioreference.api service into scratch TreeViews, driven by the form's _RRtype,
' _aid, _cid, _ctid, _sid, _scid and _fid fields. Option Compare Text makes every = and Select
' Case string test here case-insensitive.
Option Compare Text
Imports System.Web.Services.Protocols

Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

    ''' <summary>
    ''' Marks channels that share a key within the same group or site node with the "DUPLICATE"
    ''' image; the key for each child record is built from the fields that identify it for its kind
    ''' and system type.
    ''' </summary>
    Private Sub DuplicateDetector(TV As TreeView)
        Dim Dic As Dictionary(Of String, TreeNode)
        For Each tn As TreeNode In TV.Nodes
            Dim RrSystemType As String
            ' The system type is field 2 of a DynDB_B system tag and field 6 of a DynDB_C one. A
            ' tag with fewer fields throws here, and nothing in this method handles that.
            If Main.DynDB_B IsNot Nothing Then
                RrSystemType = tn.Tag.ToString.Split(CChar(","), CChar(vbTab))(2)
            ElseIf Main.DynDB_C IsNot Nothing Then
                RrSystemType = tn.Tag.ToString.Split(CChar(","), CChar(vbTab))(6)
            End If
            For Each tnsg As TreeNode In tn.Nodes
                ' A fresh dictionary for every second-level node means equal keys under different
                ' groups or sites are never flagged.
                Dic = New Dictionary(Of String, TreeNode)
                For Each tnch As TreeNode In tnsg.Nodes
                    Dim arr = tnch.Tag.ToString.Split(CChar(","), CChar(vbTab))
                    Dim ChannelFrequencyKey = String.Empty
                    ' "CIN", "TIN" and "TFQ" keys use the DynDB_B field positions and system
                    ' names. "C-Freq", "TGID" and "T-Freq" use the DynDB_C ones. They match the
                    ' branches of TrunkingFreqCompareLCN and TGIDCompare.
                    Select Case arr(0)
                        Case "CIN"
                            ChannelFrequencyKey = arr(3) + "-" + ConvertToneConventionalFrequencies_B(arr)
                        Case "TIN"
                            ' Only the local split array is normalised and the node's tag stays as
                            ' it was. So "0100-05" and "100-5" produce the same key.
                            arr(3) = TGIDCondition(arr(3))
                            Select Case RrSystemType
                                Case "DMR"
                                    If arr.Length > 18 Then
                                        ChannelFrequencyKey = arr(3) + "-" + (arr(18))
                                    End If
                                Case Else
                                    If arr.Length > 3 Then ChannelFrequencyKey = arr(3)
                            End Select
                        Case "TFQ"
                            Select Case RrSystemType
                                ' For example, an LTR record with arr(2) = "851.0125" and arr(3) =
                                ' "1" gets the key "851.0125-1". Each length guard leaves the key
                                ' empty when the needed field is absent.
                                Case "EDC", "EDW", "EDN", "LTR"
                                    If arr.Length > 3 Then
                                        ChannelFrequencyKey = arr(2) + "-" + arr(3)
                                    End If
                                Case "TRBO", "NXDN"
                                    If arr.Length > 13 Then
                                        ChannelFrequencyKey = arr(2) + "-" + arr(3) + "-" + arr(13)
                                    End If
                                Case "DMR", "NOFT"
                                    If arr.Length > 13 Then
                                        ChannelFrequencyKey = arr(2) + "-" + arr(13)
                                    End If
                                Case Else
                                    If arr.Length > 2 Then ChannelFrequencyKey = arr(2)
                            End Select
                        Case "C-Freq"
                            ChannelFrequencyKey = arr(5) + "-" + ConvertToneConventionalFrequencies_C(arr(7))
                        Case "TGID"
                            arr(5) = TGIDCondition(arr(5))
                            Select Case RrSystemType
                                Case "DmrOneFrequency"
                                    If arr.Length > 16 Then
                                        ChannelFrequencyKey = arr(5) + "-" + (arr(16))
                                    End If
                                Case Else
                                    If arr.Length > 5 Then ChannelFrequencyKey = arr(5)
                            End Select
                        Case "T-Freq"
                            Select Case RrSystemType
                                Case "Edacs", "Ltr"
                                    If arr.Length > 6 Then
                                        ChannelFrequencyKey = arr(5) + "-" + arr(6)
                                    End If
                                Case "MotoTrbo", "Nxdn"
                                    If arr.Length > 7 Then
                                        ChannelFrequencyKey = arr(5) + "-" + arr(6) + "-" + arr(7)
                                    End If
                                Case "DmrOneFrequency", "NxdnOneFrequency"
                                    If arr.Length > 7 Then
                                        ChannelFrequencyKey = arr(5) + "-" + arr(7)
                                    End If
                                Case Else
                                    If arr.Length > 5 Then ChannelFrequencyKey = arr(5)
                            End Select
                    End Select
                    ' An empty or blank key is never checked. This happens for an unknown record
                    ' kind or a record too short for its fields. Dictionary keys use the default
                    ' ordinal comparer, so case matters here despite Option Compare Text.
                    If ChannelFrequencyKey.Trim() <> String.Empty Then
                        If Not Dic.ContainsKey(ChannelFrequencyKey) Then
                            Dic.Add(ChannelFrequencyKey, tnch)
                        Else
                            ' Both nodes are marked. The dictionary keeps the first occurrence, so
                            ' a third copy marks it again.
                            Dic(ChannelFrequencyKey).ImageKey = "DUPLICATE"
                            tnch.ImageKey = "DUPLICATE"
                        End If
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reports whether two trunk-frequency records match on the fields that identify them for the
    ''' loaded layout and system type. The field sets are the same ones DuplicateDetector uses for
    ''' "TFQ" and "T-Freq" keys.
    ''' </summary>
    Private Function TrunkingFreqCompareLCN(DataA As String(), DataB As String(), SystemType As String) As Boolean
        If Main.DynDB_B IsNot Nothing Then
            Select Case SystemType
                Case "EDC", "EDW", "EDN", "LTR"
                    ' Each case checks that both arrays reach the highest index used, so a short
                    ' record gives False instead of throwing.
                    If DataA.Length > 3 AndAlso DataB.Length > 3 AndAlso DataA(2) = DataB(2) AndAlso DataA(3) = DataB(3) Then Return True
                Case "TRBO", "NXDN"
                    If DataA.Length > 13 AndAlso DataB.Length > 13 AndAlso DataA(2) = DataB(2) AndAlso DataA(3) = DataB(3) AndAlso DataA(13) = DataB(13) Then Return True
                Case "DMR", "NOFT"
                    If DataA.Length > 13 AndAlso DataB.Length > 13 AndAlso DataA(2) = DataB(2) AndAlso DataA(13) = DataB(13) Then Return True
                Case Else
                    If DataA.Length > 2 AndAlso DataB.Length > 2 AndAlso DataA(2) = DataB(2) Then Return True
            End Select
        ElseIf Main.DynDB_C IsNot Nothing Then
            Select Case SystemType
                Case "Edacs", "Ltr"
                    If DataA.Length > 6 AndAlso DataB.Length > 6 AndAlso DataA(5) = DataB(5) AndAlso DataA(6) = DataB(6) Then Return True
                Case "MotoTrbo", "Nxdn"
                    If DataA.Length > 7 AndAlso DataB.Length > 7 AndAlso DataA(5) = DataB(5) AndAlso DataA(6) = DataB(6) AndAlso DataA(7) = DataB(7) Then Return True
                Case "DmrOneFrequency", "NxdnOneFrequency"
                    If DataA.Length > 7 AndAlso DataB.Length > 7 AndAlso DataA(5) = DataB(5) AndAlso DataA(7) = DataB(7) Then Return True
                Case Else
                    If DataA.Length > 5 AndAlso DataB.Length > 5 AndAlso DataA(5) = DataB(5) Then Return True
            End Select
        End If
        ' Also the result when neither DynDB_B nor DynDB_C is loaded.
        Return False
    End Function

    ''' <summary>
    ''' Matches conventional records on frequency plus converted tone. There are no length checks:
    ''' DynDB_B records need index 3 and DynDB_C records need index 7, or the call throws.
    ''' </summary>
    Private Function ConvFreqCompareTone(DataA As String(), DataB As String()) As Boolean
        Dim FreqA, FreqB, ToneA, ToneB As String
        If Main.DynDB_B IsNot Nothing Then
            FreqA = DataA(3)
            FreqB = DataB(3)
            ToneA = ConvertToneConventionalFrequencies_B(DataA)
            ToneB = ConvertToneConventionalFrequencies_B(DataB)
        ElseIf Main.DynDB_C IsNot Nothing Then
            FreqA = DataA(5)
            FreqB = DataB(5)
            ToneA = ConvertToneConventionalFrequencies_C(DataA(7))
            ToneB = ConvertToneConventionalFrequencies_C(DataB(7))
        End If
        If FreqA = FreqB AndAlso ToneA = ToneB Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Matches talkgroup records by normalised TGID and, for DMR types, by LCN as well.
    ''' </summary>
    Private Function TGIDCompare(DataA As String(), DataB As String(), SystemType As String) As Boolean
        Dim TGIDA = String.Empty, TGIDB = String.Empty
        If Main.DynDB_B IsNot Nothing Then
            TGIDA = DataA(3)
            TGIDB = DataB(3)
        ElseIf Main.DynDB_C IsNot Nothing Then
            TGIDA = DataA(5)
            TGIDB = DataB(5)
        End If
        TGIDA = TGIDCondition(TGIDA)
        TGIDB = TGIDCondition(TGIDB)
        Dim LcnA = String.Empty, LcnB = String.Empty
        ' For any other system type both LCNs stay empty, so the TGIDs alone decide the result.
        Select Case SystemType
            Case "DMR"
                'radio reference DMR have LCn and MOTOTRBO don't so only compare DMR Ones to Radio Reference
                If DataA.Length > 18 Then LcnA = DataA(18)
                'there can be several LCN in the layer, will only compare the first one
                If DataB.Length > 18 Then LcnB = DataB(18)
            Case "DmrOneFrequency"
                'radio reference DMR have LCn and MOTOTRBO don't so only compare DMR Ones to Radio Reference
                If DataA.Length > 16 Then LcnA = DataA(16)
                'there can be several LCN in the layer, will only compare the first one
                If DataB.Length > 16 Then LcnB = DataB(16)
        End Select
        If LcnA <> String.Empty Then
            ' Split always returns at least one element, so a(0) exists. For example, "3" & vbCrLf
            ' & "5" becomes "3".
            Dim a = LcnA.Split(New String() {vbCrLf}, StringSplitOptions.None)
            If a.Length > 0 Then LcnA = a(0)
        End If
        If LcnB <> String.Empty Then
            Dim a = LcnB.Split(New String() {vbCrLf}, StringSplitOptions.None)
            If a.Length > 0 Then LcnB = a(0)
        End If
        ' With Option Compare Text this equality ignores case.
        If TGIDA = TGIDB AndAlso LcnA = LcnB Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Strips leading zeros from the first two dash-separated parts when they are numeric, for
    ''' example "0010-003" becomes "10-3". Text without a dash is returned unchanged. Contains("-")
    ''' guarantees Split gives at least two parts, so Arr(1) exists, and any parts after the second
    ''' are kept as they are.
    ''' </summary>
    Private Function TGIDCondition(TGID As String) As String
        If TGID.Contains("-") Then
            Dim Arr = TGID.Split(CChar("-"))
            If IsNumericStr(Arr(0)) Then Arr(0) = CInt(Arr(0)).ToString
            If IsNumericStr(Arr(1)) Then Arr(1) = CInt(Arr(1)).ToString
            TGID = String.Join("-", Arr)
        End If
        Return TGID
    End Function

    ''' <summary>
    ''' Toggles Label3: "Differences Found" becomes "No Differences Found", and "Differences" or "No
    ''' Differences Found" becomes "Differences Found", which then flashes. Any other text falls to
    ''' the Else branch and is set to "No Differences Found".
    ''' </summary>
    Private Sub DmButton1_Click(sender As System.Object, e As System.EventArgs) Handles DmButton1.Click
        If Label3.Text = "Differences Found" Then
            Label3.Text = "No Differences Found"
        ElseIf Label3.Text = "Differences" OrElse Label3.Text = "No Differences Found" Then
            Label3.Text = "Differences Found"
        End If
        If Label3.Text = "Differences Found" Then
            FlashLabel()
        Else
            Label3.Text = "No Differences Found"
            Label3.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Fetches the service data for the current _RRtype into a scratch TreeView, limited to the
    ''' group sites recorded on the first TreeViewPS node, then flattens it into List through
    ''' EnumerateTreeImport.
    ''' </summary>
    Private Sub GetRRSystem(ByRef List As List(Of String))
        ' A failing statement is skipped and the next one runs. A failed web call is shown
        ' instead and leaves List empty, so nothing is compared.
        On Error Resume Next
        Dim TV As New TreeView
        Dim GroupSiteList As New List(Of String)
        Dim d = String.Empty
        Dim a() As String = Nothing
        ' DynDB_C tags use tab separators, so the marker line is "RDB" & vbTab & "TimeImported="
        ' rather than "RDB,TimeImported=".
        Dim SplitChar As Char = CChar(",")
        If Main.DynDB_C IsNot Nothing Then
            SplitChar = CChar(vbTab)
        End If
        If TreeViewPS.Nodes.Count > 0 Then
            a = TreeViewPS.Nodes(0).Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
        End If
        ' If TreeViewPS has no nodes, a is Nothing and the failing loop is skipped, leaving d
        ' empty. When several lines match, the last one wins.
        For Each v In a
            If v.StartsWith("RDB" & SplitChar & "TimeImported=") Then
                d = v
            End If
        Next

        ' The marker line's fields are always split on tab. Each one starting with "GS" adds the
        ' rest of its text, so "GS12" adds "12". An empty d yields no entries.
        Dim FileName1 = d.Split(CChar(vbTab))
        For Each el In FileName1
            If el.StartsWith("GS") Then
                GroupSiteList.Add(el.Remove(0, 2))
            End If
        Next
        ' From here on, errors jump to ServiceFailed, including errors that the retrieval methods
        ' let propagate after disabling their own handlers.
        On Error GoTo ServiceFailed
        Select Case _RRtype
            ' Agency types pass _cid as cid1 and an empty county id, while type "3" passes _cid as
            ' the county id. RetriveDataConventionalSystem picks its branch by whether agencyinfo
            ' is Nothing.
            Case "1", "2", "4"
                Dim agencyinfo As com.radioreference.api.AgencyInfo = GetAgencyInfo(_aid)
                If agencyinfo IsNot Nothing Then RetriveDataConventionalSystem(TV, _RRtype, agencyinfo.cats, agencyinfo, String.Empty, _cid, GroupSiteList)
            Case "3"
                If IsNumericStr(_ctid) Then
                    Dim CountyInfo As com.radioreference.api.CountyInfo = _rr.getCountyInfo(CInt(_ctid), _AuthInfo1)
                    If CountyInfo IsNot Nothing Then
                        RetriveDataConventionalSystem(TV, _RRtype, CountyInfo.cats, Nothing, _cid, String.Empty, GroupSiteList)
                    End If
                End If
            Case "5", "6"
                ' A non-numeric _sid returns with List unchanged.
                If Not IsNumericStr(_sid) Then Exit Sub
                RetriveDataTrunking(TV, _RRtype, _sid, GroupSiteList)
        End Select
        ' Flattening errors are skipped silently instead of shown.
        On Error Resume Next
        EnumerateTreeImport(TV.Nodes, List)
        ' Keeps the success path from falling into the handler.
        Exit Sub
ServiceFailed:
        Message(Me, Err.Description, False)
    End Sub

    ''' <summary>
    ''' Adds to TreeViewRR one DMR one-frequency system per frequency record whose fid equals _fid.
    ''' Each system holds a site with the frequency channel and a group with the talkgroup channel.
    ''' </summary>
    Private Sub GetRR_DMROneFreq()
        Dim TV As New TreeView, a As String
        ' Field 3 of the first TreeViewPS tag is the system name. If TreeViewPS has no nodes, this
        ' line throws and nothing here catches it.
        Dim SysName = TreeViewPS.Nodes(0).Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)(3)
        Dim ChName As String = String.Empty
        ' A failed call, or a _scid that is not numeric, is shown and adds nothing.
        Dim f As com.radioreference.api.freq() = Nothing
        Try
            f = _rr.getSubcatFreqs(CInt(_scid), _AuthInfo1)
        Catch ex As Exception
            Message(Me, ex.Message, False)
        End Try
        If f IsNot Nothing Then
            For i = 0 To f.Length - 1
                If f(i).fid.ToString = _fid Then
                    ' When CheckBox512 is checked, records with enc = 2 are skipped. When it is
                    ' unchecked, every matching record is kept.
                    If CheckBox512.Checked = False OrElse (CheckBox512.Checked AndAlso f(i).enc <> 2) Then
                    Else
                        Continue For
                    End If
                Else
                    Continue For
                End If
                a = RemoveAfterChar(CChar("."), f(i).out.ToString)
                ' CheckBox1 chooses whether alpha or descr is preferred. The other field is used
                ' when the preferred one filters to blank text.
                If CheckBox1.Checked = False Then
                    ChName = FilterText(f(i).alpha)
                    If ChName.Trim = String.Empty Then ChName = FilterText(f(i).descr)
                Else
                    ChName = FilterText(f(i).descr)
                    If ChName.Trim = String.Empty Then ChName = FilterText(f(i).alpha)
                End If
                ' The name is cut to Main.MaxTextLength characters before the blank check, so a
                ' name made only of spaces also becomes "Unnamed Channel".
                ChName = Mid(ChName, 1, Main.MaxTextLength).Trim
                If ChName = String.Empty Then ChName = "Unnamed Channel"
                Dim SysTN As TreeNode = Nothing, SiteTN As TreeNode = Nothing, ChanTN As TreeNode = Nothing
                If Main.DynDB_B IsNot Nothing Then
                    'DMR One
                    SysTN = Main.DynDB_B.AddSystem(SysName, "DMR One-Freq Trunk", String.Empty, String.Empty)
                    If SysTN IsNot Nothing Then
                        ' The appended line marks the node as type 7 with its scid and fid. Site
                        ' and group nodes use the keys "Sscid" and "Gscid" instead of "scid".
                        SysTN.Tag = SysTN.Tag.ToString & vbCrLf & "RR=7" & vbTab & "scid=" & _scid & vbTab & "fid=" & _fid
                        TV.Nodes.Add(SysTN)

                        'Site
                        SiteTN = Main.DynDB_B.AddSite("Site", "DMR", SysTN, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)

                        If SysTN IsNot Nothing AndAlso SiteTN IsNot Nothing Then
                            SiteTN.Tag = SiteTN.Tag.ToString & vbCrLf & "RR=7" & vbTab & "Sscid=" & _scid & vbTab & "fid=" & _fid
                            SysTN.Nodes.Add(SiteTN)
                            ChanTN = Main.DynDB_B.AddChannel(ChName, FormatFreq2(a), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, SiteTN, f(i).colorCode, String.Empty, String.Empty)
                            If SiteTN IsNot Nothing AndAlso ChanTN IsNot Nothing Then SiteTN.Nodes.Add(ChanTN)
                        End If
                        'Group
                        SiteTN = Main.DynDB_B.AddGroup(ChName, "T", String.Empty, String.Empty, String.Empty)
                        If SysTN IsNot Nothing AndAlso SiteTN IsNot Nothing Then
                            SiteTN.Tag = SiteTN.Tag.ToString & vbCrLf & "RR=7" & vbTab & "Gscid=" & _scid & vbTab & "fid=" & _fid
                            SysTN.Nodes.Add(SiteTN)
                            ChanTN = Main.DynDB_B.AddChannel(ChName, f(i).tg, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, SiteTN, String.Empty, f(i).slot, String.Empty)
                            If SiteTN IsNot Nothing AndAlso ChanTN IsNot Nothing Then SiteTN.Nodes.Add(ChanTN)
                        End If
                    End If
                ElseIf Main.DynDB_C IsNot Nothing Then
                    'DMR One
                    SysTN = Main.DynDB_C.AddNodeTrunk(SysName, "DmrOneFrequency", String.Empty, String.Empty)
                    If SysTN IsNot Nothing Then
                        SysTN.Tag = SysTN.Tag.ToString & vbCrLf & "RR=7" & vbTab & "scid=" & _scid & vbTab & "fid=" & _fid
                        TV.Nodes.Add(SysTN)
                        'Site
                        SiteTN = Main.DynDB_C.AddNodeSite("Site", String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
                        If SysTN IsNot Nothing AndAlso SiteTN IsNot Nothing Then
                            SiteTN.Tag = SiteTN.Tag.ToString & vbCrLf & "RR=7" & vbTab & "Sscid=" & _scid & vbTab & "fid=" & _fid
                            SysTN.Nodes.Add(SiteTN)
                            ChanTN = Main.DynDB_C.AddNodeTFreq(Main.DynDB_C.FormatFreq4_C(a), String.Empty, f(i).colorCode, String.Empty)
                            If SiteTN IsNot Nothing AndAlso ChanTN IsNot Nothing Then SiteTN.Nodes.Add(ChanTN)
                        End If
                        'Group
                        SiteTN = Main.DynDB_C.AddNodeTGroup(ChName, String.Empty, String.Empty, String.Empty)
                        If SysTN IsNot Nothing AndAlso SiteTN IsNot Nothing Then
                            SiteTN.Tag = SiteTN.Tag.ToString & vbCrLf & "RR=7" & vbTab & "Gscid=" & _scid & vbTab & "fid=" & _fid
                            SysTN.Nodes.Add(SiteTN)
                            ' Only the first tag's tagId is stored, and it is empty when the
                            ' record has no tags.
                            ChanTN = Main.DynDB_C.AddNodeTGID(ChName, f(i).tg, String.Empty, f(i).slot, If(f(i).tags IsNot Nothing AndAlso f(i).tags.Length > 0, f(i).tags(0).tagId.ToString, String.Empty), String.Empty)
                            If SiteTN IsNot Nothing AndAlso ChanTN IsNot Nothing Then SiteTN.Nodes.Add(ChanTN)
                        End If
                    End If
                End If
                ' TV lives outside the loop, so its first system node is cloned into TreeViewRR on
                ' each matching record.
                If TV.Nodes.Count > 0 Then
                    Dim DTN = CloneTreeNodeToDropDownTreeNode(TV.Nodes(0), True)
                    TreeViewRR.Nodes.Add(DTN)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing after showing the error, with "Agency ID" shortened to "aid". A non-numeric
    ''' aid fails in CInt and is reported the same way.
    ''' </summary>
    Private Function GetAgencyInfo(aid As String) As com.radioreference.api.AgencyInfo
        Try
            Return _rr.getAgencyInfo(CInt(aid), _AuthInfo1)
        Catch ex As SoapException
            Message(Me, ex.Message.Replace("Agency ID", "aid"), False)
        Catch ex As Exception
            Message(Me, ex.Message.Replace("Agency ID", "aid"), False)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds one "SIN" system node in TV and its "GIN" group nodes, then loads frequencies for the
    ''' whole tree. Errors in node building are skipped, but errors from group and frequency
    ''' retrieval propagate to the caller.
    ''' </summary>
    Private Sub RetriveDataConventionalSystem(TV As TreeView, RRType As String, cat() As com.radioreference.api.cat, agencyinfo As com.radioreference.api.AgencyInfo, CountySystem1 As String, cid1 As String, groupsiteList As List(Of String))
        On Error Resume Next
        If cat Is Nothing Then Exit Sub
        Dim ch1 As String, TextToFilter As String
        Dim TN1 As DropDownTreeNode
        Dim ct As String

        Application.DoEvents()
        If agencyinfo IsNot Nothing Then 'State and Agency
            ' In the agency path a node is built only when cid1 equals the first category's cid.
            ' Groups from every category then go under that single node.
            If cid1 = CStr(cat(0).cid) Then
                ch1 = FilterText(agencyinfo.agencyName)
                TextToFilter = ch1
                ch1 = Mid(ch1, 1, Main.MaxTextLength).Trim
                TN1 = New DropDownTreeNode
                ct = String.Empty
                If Not String.IsNullOrEmpty(_ctid) Then ct = _ctid
                ' The tag fields are: kind, cid, "CNV", the name cut to MaxTextLength, the full
                ' filtered name, then RR, aid, ctid and cid as key=value pairs.
                TN1.Tag = "SIN," & cat(0).cid & ",CNV," & ch1 & "," & TextToFilter & ",RR=" & RRType & ",aid=" & agencyinfo.aid.ToString & ",ctid=" & ct & ",cid=" & cat(0).cid.ToString
                TreeNodeText(ch1, TN1)
                TV.Nodes.Add(TN1)
                ' Turning the handler off lets group-retrieval errors reach the caller's handler
                ' instead of being skipped.
                On Error GoTo 0
                For G = 0 To cat.Length - 1
                    RetriveDataConventionalGroups(RRType, cat, agencyinfo, G, TN1)
                Next
                On Error Resume Next
            End If
        Else
            For G = 0 To cat.Length - 1 'State and County
                ' In the county path only the category whose cid equals CountySystem1 gets a node,
                ' with that category's groups only.
                If CountySystem1 = CStr(cat(G).cid) Then
                    ch1 = FilterText(cat(G).cName)
                    TextToFilter = ch1
                    ch1 = Mid(ch1, 1, Main.MaxTextLength).Trim
                    TN1 = New DropDownTreeNode
                    ct = String.Empty
                    If Not String.IsNullOrEmpty(_ctid) Then ct = _ctid
                    TN1.Tag = "SIN," & cat(G).cid & ",CNV," & ch1 & "," & TextToFilter & ",RR=" & RRType & ",aid=" & String.Empty & ",ctid=" & ct & ",cid=" & cat(G).cid.ToString
                    TreeNodeText(ch1, TN1)
                    TV.Nodes.Add(TN1)
                    On Error GoTo 0
                    RetriveDataConventionalGroups(RRType, cat, Nothing, G, TN1)
                    On Error Resume Next
                End If
            Next
        End If
        On Error GoTo 0
        If TV.Nodes.Count > 0 Then EnumerateTreeViewGetFrequencies(TV.Nodes)
    End Sub

    ''' <summary>
    ''' Adds one "GIN" group node per subcategory of cats(i) under FirstLevelTreeNode, with its
    ''' name, location and range. RRType arrives as a string and is converted to Integer by the
    ''' call.
    ''' </summary>
    Private Sub RetriveDataConventionalGroups(RRType As Integer, cats() As com.radioreference.api.cat, agencyinfo As com.radioreference.api.AgencyInfo, i As Integer, FirstLevelTreeNode As DropDownTreeNode)
        Dim subcats As com.radioreference.api.subcat() = cats(i).subcats
        If subcats Is Nothing Then Exit Sub
        Dim NodeText As String, TextToFilter As String
        Dim TN As DropDownTreeNode
        For G = 0 To subcats.Length - 1
            Dim ShowCat As Boolean = False
            ' The category name is prefixed only when MaxTextLength is 64 and the category name
            ' differs from both the agency and subcategory names. For example, category "Fire"
            ' with subcategory "Dispatch" gives "Fire - Dispatch". The name tests ignore case
            ' under Option Compare Text.
            If Main.MaxTextLength <> 64 Then ShowCat = True
            If agencyinfo IsNot Nothing Then
                If agencyinfo.agencyName.Trim = cats(i).cName.Trim Then ShowCat = True 'use only the subcat group name.
            End If
            If cats(i).cName.Trim = subcats(G).scName.Trim Then ShowCat = True
            If Not ShowCat Then
                NodeText = FilterText(cats(i).cName.Trim & " - " & subcats(G).scName.Trim)  'use the CATNAME & subcat name.
            Else
                NodeText = FilterText(subcats(G).scName.Trim)
            End If
            TextToFilter = NodeText
            NodeText = Mid(NodeText, 1, Main.MaxTextLength).Trim
            If NodeText = String.Empty Then NodeText = "Unnamed Group" 'Fix a crash
            Dim lat As String = FormatLocation(subcats(G).lat.ToString)
            Dim lon As String = FormatLocation(subcats(G).lon.ToString)
            Dim rang As String = subcats(G).range.ToString
            ' When the subcategory's location formats to "0","0", the agency's location and range
            ' are used. If those are also "0","0", or there is no agency, the county's are used.
            If lat = "0" AndAlso lon = "0" AndAlso agencyinfo IsNot Nothing Then
                lat = FormatLocation(agencyinfo.lat.ToString)
                lon = FormatLocation(agencyinfo.lon.ToString)
                rang = agencyinfo.range.ToString
            End If
            If lat = "0" AndAlso lon = "0" Then
                ' Needs a numeric _ctid. An error here is not handled in this method or its
                ' caller: GetRRSystem shows it and compares nothing. The county lookup runs once
                ' for every subcategory that reaches it.
                Dim CountyInfo As com.radioreference.api.CountyInfo = _rr.getCountyInfo(CInt(_ctid), _AuthInfo1)
                If CountyInfo IsNot Nothing Then
                    lat = FormatLocation(CountyInfo.lat.ToString)
                    lon = FormatLocation(CountyInfo.lon.ToString)
                    rang = CountyInfo.range.ToString
                End If
            End If
            TN = New DropDownTreeNode
            ' The tag fields are: kind, scid, "C", the name cut to MaxTextLength, lat, lon, range,
            ' the full filtered name, then RR and scid as key=value pairs.
            TN.Tag = "GIN," & subcats(G).scid & ",C," & NodeText & "," & lat & "," & lon & "," & rang & "," & TextToFilter & ",RR=" & RRType & ",scid=" & subcats(G).scid.ToString
            TreeNodeText(NodeText, TN)
            FirstLevelTreeNode.Nodes.Add(TN)
        Next
    End Sub

End Class
