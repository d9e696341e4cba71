' Builds a tree of radio systems from the RadioReference SOAP service and hands it to
' radio-specific import code. For conventional data, each category becomes a system node with one
' child node per subcategory. For trunked data, each system node gets site nodes holding frequency
' nodes, plus talkgroup-category nodes holding talkgroup nodes. Every node's Tag is a
' comma-separated record whose first field (SIN, GIN, SIF, TFQ or TIN) tells later code how to
' read the rest. TreeView1 is cleared at the start of each retrieval and is the only hand-off
' between the steps. Option Compare Text makes every string = and Select Case below
' case-insensitive, though String.Replace stays case-sensitive.
Option Compare Text

Imports System.Web.Services.Protocols.SoapException
Imports System.Web.Services.Protocols.SoapHeaderException
Imports System.Web.Services.Protocols.SoapHeader
Imports System.Web.Services.Protocols

Partial Public Class FrmImportRR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bank number shown in the status label while conventional data is being built.
    ''' </summary>
    Private Bank As Integer
    ''' <summary>
    ''' Read at indexes 0, 1 and 2 for the trunking status label (bank, list, item).
    ''' </summary>
    Private BankListItem() As Integer

#Region "CONVENTIONAL"
    ''' <summary>
    ''' Rebuilds TreeView1 from conventional categories, then passes the tree to a helper import
    ''' form to fetch frequencies. With CountySystem empty every category is added; otherwise only
    ''' categories whose cid text equals it. For example, CountySystem "12" keeps only the category
    ''' with cid 12.
    ''' </summary>
    Private Sub RetriveDataConventional(ByVal cat() As com.radioreference.api.cat, ByVal agencyinfo As com.radioreference.api.AgencyInfo, Optional ByVal CountySystem As String = "")

        ' Any failing statement is skipped and the next one runs, so a missing field leaves a node
        ' with partial values instead of ending the whole import.
        On Error Resume Next

        Dim i As Integer
        Dim SN As String
        Dim SS As String

        ' Leaving before the Clear keeps whatever tree was already shown when there is no data.
        If cat Is Nothing Then Exit Sub
        TreeView1.Nodes.Clear()
        Label510.Text = "Bank " & Bank
        ' Lets the label repaint before the loop holds the UI thread.
        Application.DoEvents()
        For i = 0 To cat.Length - 1
            If CountySystem = String.Empty OrElse CountySystem = CStr(cat(i).cid) Then
                ' SS keeps the full filtered name for the last tag field, while SN is the display
                ' name shortened below.
                SS = FilterText(cat(i).cName)  'Complete Unmodified SS
                SN = FilterText(cat(i).cName)  'Complete Unmodified SS
                ' Mid keeps at most Main.MaxTextLength characters, and the trim after the cut
                ' removes any space the cut leaves at the end.
                SN = Mid(SN, 1, Main.MaxTextLength).Trim
                If SN = String.Empty Then SN = "Unnamed System"

                Dim tn = New TreeNode
                ' Fields are SIN, cid, CNV, short name and full name. Readers split on commas, so
                ' field positions hold only while the names add no commas of their own.
                tn.Tag = "SIN," & cat(i).cid & ",CNV," & SN & "," & SS
                TreeNodeText(SN, tn)
                TreeView1.Nodes.Add(tn)

                Dim SG As String
                Dim subcat() As com.radioreference.api.subcat
                subcat = cat(i).subcats
                ' Jumps to the label just before Next, so a category without subcategories still
                ' keeps its system node, just with no groups.
                If subcat Is Nothing Then GoTo Nextsystem

                '################################## GROUP ##########################################
                For ix = 0 To subcat.Length - 1
                    SG = FilterText(subcat(ix).scName) 'Complete Unmodified SG
                    SS = SG 'Complete Unmodified SG
                    SG = Mid(SG, 1, Main.MaxTextLength).Trim
                    If SG = "" Then SG = "Unnamed Group"

                    Dim lat As String = String.Empty
                    Dim lon As String = String.Empty
                    Dim range As String = String.Empty
                    ' Coordinates are compared as text, so only values whose string form is
                    ' exactly "0" count as unset.
                    lat = subcat(ix).lat.ToString
                    lon = subcat(ix).lon.ToString
                    range = subcat(ix).range.ToString
                    ' When both coordinates are unset, the agency location is used, and its range
                    ' replaces the group's range even if the group had one.
                    If lat = "0" AndAlso lon = "0" AndAlso Not agencyinfo Is Nothing Then
                        lat = agencyinfo.lat.ToString
                        lon = agencyinfo.lon.ToString
                        range = agencyinfo.range.ToString
                    End If

                    Dim tn2 = New TreeNode
                    ' Group tag fields are GIN, scid, C (conventional), short name, formatted lat
                    ' and lon, range and full name.
                    tn2.Tag = "GIN," & subcat(ix).scid & ",C," & SG & "," & FormatLocation(lat) & "," & _
                        FormatLocation(lon) & "," & range & "," & SS
                    TreeNodeText(SG, tn2)
                    tn.Nodes.Add(tn2)

                Next
            End If
Nextsystem:
        Next
        ' The helper form is created only when at least one node exists. It gets the service
        ' client, credentials and checkbox state, walks the nodes to fetch frequencies, and is
        ' disposed by Using without being shown here.
        If TreeView1.Nodes.Count > 0 Then
            Using ImportForm As New FrmImportRR_A_B_C_D
                ImportForm.rr = rr : ImportForm.AuthInfo1 = AuthInfo1 : ImportForm.CheckBox1.Checked = CheckBox1.Checked
                ImportForm.EnumerateTreeViewGetFrequencies(TreeView1.Nodes)
            End Using
        End If
    End Sub
#End Region

#Region "TRUNKING"
    ''' <summary>
    ''' Fetches trunked-system details for sid and builds the tree from them. The handlers mainly
    ''' cover the details request itself, because the builder resumes past its own errors.
    ''' </summary>
    Private Sub RetriveDataTrunking(ByVal sid As String, ByVal from As Integer)
        Try
            Dim mytrs As com.radioreference.api.Trs
            mytrs = rr.getTrsDetails(sid, AuthInfo1)
            RetriveDataTrunking1(sid, from, mytrs)

        Catch myerror As SoapException
            ' SoapException is caught before Exception because it derives from it; both paths show
            ' the same message.
            Message(Me, myerror.Message)
        Catch myerror As Exception
            Message(Me, myerror.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds TreeView1 for one trunked system in three stages: the system node, then site nodes
    ''' with frequencies, then talkgroup categories with talkgroups. It then sends the tree to the
    ''' system-type step for the current radio type. The sites and talkgroups are fetched here with
    ''' separate service calls.
    ''' </summary>
    Private Sub RetriveDataTrunking1(ByVal sid As String, ByVal from As Integer, ByVal trs As com.radioreference.api.Trs)

        On Error Resume Next
        If trs Is Nothing Then Exit Sub
        Dim SN As String
        Dim SS As String

        Dim trsInfo As com.radioreference.api.trsBandplanDef()
        Dim myfleetmap As com.radioreference.api.TrsFleetmap = trs.fleetmap
        Dim f1 As String = String.Empty
        Dim f2 As String = String.Empty
        Dim f3 As String = String.Empty
        Dim f4 As String = String.Empty
        Dim f5 As String = String.Empty
        Dim f6 As String = String.Empty
        TreeView1.Nodes.Clear()
        ' Reads three BankListItem entries, so that array must already hold at least three values.
        Label510.Text = "Bank " & BankListItem(0) & " - List " & BankListItem(1) & " - Item " & BankListItem(2)
        Application.DoEvents()

        'FLEETMAP
        Dim FM As String = String.Empty
        ' Joins fleetmap blocks b0 to b7 in order, with "0" for each null or blank block. For
        ' example, b0 = "4", b1 = "4" and the rest empty give "44000000" before ConvertFleetmap. A
        ' block longer than one character makes the string longer than eight.
        If Not myfleetmap Is Nothing Then


            If Not myfleetmap.b0 Is Nothing AndAlso myfleetmap.b0 Is Nothing = False AndAlso myfleetmap.b0 <> "" Then FM &= myfleetmap.b0 Else FM &= "0"
            If Not myfleetmap.b1 Is Nothing AndAlso myfleetmap.b1.Trim Is Nothing = False AndAlso myfleetmap.b1.Trim <> "" Then FM &= myfleetmap.b1 Else FM &= "0"
            If Not myfleetmap.b2 Is Nothing AndAlso myfleetmap.b2.Trim Is Nothing = False AndAlso myfleetmap.b2.Trim <> "" Then FM &= myfleetmap.b2 Else FM &= "0"
            If Not myfleetmap.b3 Is Nothing AndAlso myfleetmap.b3.Trim Is Nothing = False AndAlso myfleetmap.b3.Trim <> "" Then FM &= myfleetmap.b3 Else FM &= "0"
            If Not myfleetmap.b4 Is Nothing AndAlso myfleetmap.b4.Trim Is Nothing = False AndAlso myfleetmap.b4.Trim <> "" Then FM &= myfleetmap.b4 Else FM &= "0"
            If Not myfleetmap.b5 Is Nothing AndAlso myfleetmap.b5.Trim Is Nothing = False AndAlso myfleetmap.b5.Trim <> "" Then FM &= myfleetmap.b5 Else FM &= "0"
            If Not myfleetmap.b6 Is Nothing AndAlso myfleetmap.b6.Trim Is Nothing = False AndAlso myfleetmap.b6.Trim <> "" Then FM &= myfleetmap.b6 Else FM &= "0"
            If Not myfleetmap.b7 Is Nothing AndAlso myfleetmap.b7.Trim Is Nothing = False AndAlso myfleetmap.b7.Trim <> "" Then FM &= myfleetmap.b7 Else FM &= "0"
            FM = FrmImportRR_A_B_C_D.ConvertFleetmap(FM)
        End If

        ' Turns up to the first six bandplan entries into "base-offset-spacing" strings with the
        ' letters k, h and z removed from spacing. For example, spacing "12.5kHz" becomes "12.5".
        ' Entries past the sixth are dropped, and missing ones leave their f value empty.
        trsInfo = trs.bandplan
        If trsInfo Is Nothing = False Then
            f1 = String.Empty
            f2 = String.Empty
            f3 = String.Empty
            f4 = String.Empty
            f5 = String.Empty
            f6 = String.Empty
            If trsInfo.Length > 0 Then f1 = FormatFreq1(trsInfo(0).base) & "-" & trsInfo(0).offset & "-" & trsInfo(0).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
            If trsInfo.Length > 1 Then f2 = FormatFreq1(trsInfo(1).base) & "-" & trsInfo(1).offset & "-" & trsInfo(1).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
            If trsInfo.Length > 2 Then f3 = FormatFreq1(trsInfo(2).base) & "-" & trsInfo(2).offset & "-" & trsInfo(2).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
            If trsInfo.Length > 3 Then f4 = FormatFreq1(trsInfo(3).base) & "-" & trsInfo(3).offset & "-" & trsInfo(3).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
            If trsInfo.Length > 4 Then f5 = FormatFreq1(trsInfo(4).base) & "-" & trsInfo(4).offset & "-" & trsInfo(4).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
            If trsInfo.Length > 5 Then f6 = FormatFreq1(trsInfo(5).base) & "-" & trsInfo(5).offset & "-" & trsInfo(5).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
        End If

        SN = String.Empty       'SystemName
        SN = FilterText(trs.sName)
        SS = SN         'Complete Unmodified SS

        SN = Mid(SN, 1, Main.MaxTextLength).Trim
        If SN = String.Empty Then SN = "Unnamed System"

        Dim tn = New TreeNode
        ' System tag fields are SIN, sid, an empty slot at index 2 (filled later with the system
        ' label), name, type, flavor, voice, fleetmap, six bandplan strings, lat, lon, range and
        ' full name. The system-type step reads type and flavor at indexes 4 and 5.
        tn.Tag = "SIN," & sid & "," & "," & SN & "," & trs.sType & "," & trs.sFlavor & "," & trs.sVoice & "," & FM & "," & f1 & "," & f2 & "," & f3 & "," & f4 & "," & f5 & "," & f6 & "," & FormatLocation(trs.lat.ToString) & "," & FormatLocation(trs.lon.ToString) & "," & trs.range & "," & SS
        TreeNodeText(SN, tn)
        TreeView1.Nodes.Add(tn)

        Dim trsSites As com.radioreference.api.TrsSite()
        trsSites = rr.getTrsSites(sid, AuthInfo1)
        Dim tnx As TreeNode
        If trsSites Is Nothing = False Then

            Dim SiteName As String = String.Empty

            For ix = 0 To trsSites.Length - 1

                SiteName = FilterText(trsSites(ix).siteDescr)          'Complete Unmodified SS
                SS = SiteName 'Complete Unmodified SS
                SiteName = Mid(SiteName, 1, Main.MaxTextLength).Trim
                If SiteName = "" Then SiteName = "Unnamed Site"
                Dim tlicense As String = String.Empty
                ' Only the first license of a site is kept.
                If Not trsSites(ix).siteLicenses Is Nothing AndAlso trsSites(ix).siteLicenses.Length > 0 Then tlicense = trsSites(ix).siteLicenses(0).license

                tnx = New TreeNode
                trsInfo = trsSites(ix).bandplan
                ' A site without its own bandplan inherits the system's bandplan, or an empty
                ' array if there is none. The block below therefore always runs and clears f1 to
                ' f6, so values never carry over from the previous site.
                If trsInfo Is Nothing Then trsInfo = If(trs.bandplan, New com.radioreference.api.trsBandplanDef() {})
                If trsInfo Is Nothing = False Then
                    f1 = String.Empty
                    f2 = String.Empty
                    f3 = String.Empty
                    f4 = String.Empty
                    f5 = String.Empty
                    f6 = String.Empty
                    If trsInfo.Length > 0 Then f1 = FormatFreq1(trsInfo(0).base) & "-" & trsInfo(0).offset & "-" & trsInfo(0).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    If trsInfo.Length > 1 Then f2 = FormatFreq1(trsInfo(1).base) & "-" & trsInfo(1).offset & "-" & trsInfo(1).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    If trsInfo.Length > 2 Then f3 = FormatFreq1(trsInfo(2).base) & "-" & trsInfo(2).offset & "-" & trsInfo(2).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    If trsInfo.Length > 3 Then f4 = FormatFreq1(trsInfo(3).base) & "-" & trsInfo(3).offset & "-" & trsInfo(3).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    If trsInfo.Length > 4 Then f5 = FormatFreq1(trsInfo(4).base) & "-" & trsInfo(4).offset & "-" & trsInfo(4).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    If trsInfo.Length > 5 Then f6 = FormatFreq1(trsInfo(5).base) & "-" & trsInfo(5).offset & "-" & trsInfo(5).spacing.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                End If

                ' Site tag fields are SIF, siteId, an empty slot at index 2 (filled later with the
                ' site label), name, lat, lon, range, splinter, nac, rebanded, six bandplan
                ' strings, full name and ran.
                tnx.Tag = "SIF," & trsSites(ix).siteId & "," & "," & SiteName & "," & FormatLocation(trsSites(ix).lat.ToString) & "," & FormatLocation(trsSites(ix).lon.ToString) & "," & trsSites(ix).range & "," & trsSites(ix).splinter & "," & trsSites(ix).nac & "," & trsSites(ix).rebanded & "," & f1 & "," & f2 & "," & f3 & "," & f4 & "," & f5 & "," & f6 & "," & SS & "," & trsSites(ix).ran
                TreeNodeText(SiteName, tnx)
                tn.Nodes.Add(tnx)

                Dim siteFreqs As com.radioreference.api.TrsSiteFreq()
                siteFreqs = trsSites(ix).siteFreqs

                If Not siteFreqs Is Nothing Then
                    Dim FR As String
                    For iy = 0 To siteFreqs.Length - 1
                        FR = FormatFreq1(RemoveAfterChar("."c, siteFreqs(iy).freq.ToString))
                        ' Skips frequencies whose text is only zeros, dots and spaces. For
                        ' example, "000.0000" reduces to empty and is dropped, while "851.0125" is
                        ' kept.
                        If FR.Replace("0", "").Replace(".", "").Trim <> "" Then
                            Dim SF = New TreeNode
                            ' The formatted frequency sits at index 2, which the system-type step
                            ' reads. ch_id is written at both index 1 and index 6.
                            SF.Tag = "TFQ," & siteFreqs(iy).ch_id & "," & FR & "," & siteFreqs(iy).lcn & "," & siteFreqs(iy).colorCode & "," & siteFreqs(iy).use & "," & siteFreqs(iy).ch_id
                            TreeNodeText(FR, SF)
                            tnx.Nodes.Add(SF)
                        End If
                    Next
                End If
            Next

        End If

        Dim talkgroupCats As com.radioreference.api.TalkgroupCat()
        ' Talkgroup categories come from a separate request and become group nodes next to the
        ' site nodes under the system node.
        talkgroupCats = rr.getTrsTalkgroupCats(sid, AuthInfo1)

        If Not talkgroupCats Is Nothing Then

            Dim AN As String
            For ix = 0 To talkgroupCats.Length - 1
                Dim tn2 As TreeNode = Nothing
                AN = FilterText(talkgroupCats(ix).tgCname) 'Complete Unmodified AN
                SS = AN         'Complete Unmodified AN
                AN = Mid(AN, 1, Main.MaxTextLength).Trim
                If AN = "" Then AN = "Unnamed Group"

                tn2 = New TreeNode
                ' Group tag fields are GIN, tgCid, T, short name, lat, lon, range and full name,
                ' so T here and C in conventional groups tell the two kinds apart.
                tn2.Tag = "GIN," & talkgroupCats(ix).tgCid & "," & "T," & AN & "," & FormatLocation(talkgroupCats(ix).lat.ToString) & "," & FormatLocation(talkgroupCats(ix).lon.ToString) & "," & talkgroupCats(ix).range & "," & SS
                TreeNodeText(AN, tn2)
                tn.Nodes.Add(tn2)

                ''################################################# CHANNEL ####################################
                Dim tg As com.radioreference.api.Talkgroup() = Nothing
                ' Talkgroups are requested per category, using the category's own sid and tgCid.
                tg = rr.getTrsTalkgroups(talkgroupCats(ix).sid, talkgroupCats(ix).tgCid, 0, 0, AuthInfo1)
                If Not tg Is Nothing Then
                    Dim CA, CD As String
                    For ix2 = 0 To tg.Length - 1
                        ' With CheckBox512 checked, talkgroups whose enc value is 2 are left out.
                        ' Unchecked, all are kept.
                        If CheckBox512.Checked = False OrElse (CheckBox512.Checked = True AndAlso tg(ix2).enc <> 2) Then


                            ' CheckBox1 picks which text leads. Unchecked uses the alpha tag and
                            ' falls back to the description; checked is the reverse. SS keeps the
                            ' leading field before any fallback, so with alpha "" and description
                            ' "Fire Dispatch" the name is "Fire Dispatch" while SS is empty.
                            If CheckBox1.Checked = False Then
                                CA = FilterText(tg(ix2).tgAlpha)     'Complete Unmodified CA
                                SS = CA      'Complete Unmodified CA
                                If CA.Trim = String.Empty Then CA = FilterText(tg(ix2).tgDescr)
                            Else
                                CA = FilterText(tg(ix2).tgDescr)     'Complete Unmodified CA
                                SS = CA      'Complete Unmodified CA
                                If CA.Trim = String.Empty Then CA = FilterText(tg(ix2).tgAlpha)
                            End If
                            CA = Mid(CA, 1, Main.MaxTextLength).Trim
                            If CA = "" Then CA = "Unnamed Channel"

                            CD = tg(ix2).tgDec.ToString
                            ' A decimal id of 0 is replaced by the subfleet text when one is
                            ' given.
                            If CD = "0" AndAlso tg(ix2).tgSubfleet <> "" Then CD = tg(ix2).tgSubfleet
                            Dim tn3 = New TreeNode
                            Dim TagIdText As String = String.Empty
                            If Not tg(ix2).tags Is Nothing AndAlso tg(ix2).tags.Length > 0 Then TagIdText = tg(ix2).tags(0).tagId.ToString
                            ' Talkgroup tag fields are TIN, tgId, name, decimal id or subfleet,
                            ' slot, mode, full text and the first tag id (empty when there are no
                            ' tags).
                            tn3.Tag = "TIN," & tg(ix2).tgId & "," & CA & "," & CD & "," & tg(ix2).tgSlot & "," & tg(ix2).tgMode & "," & SS & "," & TagIdText
                            TreeNodeText(CA, tn3)
                            If Not tn2 Is Nothing Then tn2.Nodes.Add(tn3)
                        End If
                    Next
                End If

            Next

        End If

        If TreeView1.Nodes.Count > 0 Then
            ' Chooses the system-type routine by Main._RadioType. Some routines belong to this
            ' form; others run on a temporary helper form that is disposed right after. For a
            ' radio type not listed, the built tree is left as it is.
            Select Case Main._RadioType
                Case Main.RadioType.BC780XLT, Main.RadioType.BC250D, Main.RadioType.BC785D
                    GetSystemType_BC780XLT_BC250D_BC785D(TreeView1.Nodes)
                Case Main.RadioType.BC296D, Main.RadioType.BC796D
                    GetSystemType_BC296D_BC796D(TreeView1.Nodes)

                Case Main.RadioType.BR330T
                    GetSystemType_BCD330T(TreeView1.Nodes)
                Case Main.RadioType.BCD396T
                    GetSystemType_BCD396T(TreeView1.Nodes)
                Case Main.RadioType.BCT15
                    GetSystemType_BCT15(TreeView1.Nodes)
                Case Main.RadioType.BCD996T
                    GetSystemType_BCD996T(TreeView1.Nodes)
                Case Main.RadioType.BC346XT, Main.RadioType.BCT15X, Main.RadioType.BC346XTC
                    Using ImportForm As New FrmImportRR_A_B_C_D
                        ImportForm.GetSystemType_BC346XT_BCT15X(TreeView1.Nodes)
                    End Using
                Case Main.RadioType.BCD396XT, Main.RadioType.BCD996XT
                    Using ImportForm As New FrmImportRR_A_B_C_D
                        ImportForm.GetSystemType_BCD396XT_BCD996XT(TreeView1.Nodes)
                    End Using


                Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2
                    Using ImportForm As New FrmImportRR_A_B_C_D
                        ImportForm.GetSystemType_BCD325P2_BCD996P2(TreeView1.Nodes)
                    End Using
                Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.UBCD3600XLT
                    Using ImportForm As New FrmImportRR_A_B_C_D
                        ImportForm.GetSystemType_BCD436HP_BCD536HP(TreeView1.Nodes)
                    End Using
            End Select
        End If
    End Sub
#End Region

#Region "TRUNKING SYSTEM TYPE BC780XLT,BC250D,BC785D"
    ''' <summary>
    ''' For each trunked system node, maps type (index 4) and flavor (index 5) to a system label
    ''' written at index 2. Each child site then gets a site label at its own index 2, which for the
    ''' type-2 800 label is refined by a frequency-band check over that site's frequencies.
    ''' Conventional system nodes keep their tags as they are.
    ''' </summary>
    Private Sub GetSystemType_BC780XLT_BC250D_BC785D(ByVal InNodes As TreeNodeCollection)
        Dim sL() As String
        Dim SysHex As String = String.Empty
        Dim SysHex_BC780 As String = String.Empty
        For Each TN As TreeNode In InNodes
            ' StringSplitOptions.None keeps empty fields, so the empty slot at index 2 still
            ' counts and later indexes stay in place.
            sL = TN.Tag.ToString.Split(CType(New String() {",", vbCrLf}, String()), System.StringSplitOptions.None)
            Select Case sL(0) 'Get 

                Case "SIN"
                    ' SysHex and SysHex_BC780 are reset only for trunked systems. A conventional
                    ' node keeps the previous values, but its children are group nodes, which the
                    ' site branch below ignores.
                    Select Case sL(2)
                        Case "CNV"
                        Case Else

                            SysHex = String.Empty
                            SysHex_BC780 = String.Empty


                            ' Type "1" with flavor "1" gives the type-1 label, and any other
                            ' flavor gives the type-2 800 label. Type "2" picks one of three
                            ' labels by flavor (10 or 11, 22, or anything else) and leaves
                            ' SysHex_BC780 empty. Type "3" gets a short label, and "8" is treated
                            ' like type-2 800. For example, type "2" with flavor "22" sets only
                            ' SysHex, so its site tags keep an empty index 2.
                            Select Case sL(4)

                                Case "1"
                                    If sL(5) = "1" Then
                                        SysHex = "MOTOROLA TYPE 1"
                                        SysHex_BC780 = "MOTOROLA TYPE 1"
                                    Else
                                        SysHex = "MOTOROLA TYPE 2 800"
                                        SysHex_BC780 = "MOTOROLA TYPE 2 800"
                                    End If
                                Case "2"
                                    Select Case sL(5)
                                        Case "10", "11"
                                            SysHex = "EDACS NARROW"
                                        Case "22"
                                            SysHex = "EDACS SCAT"
                                        Case Else
                                            SysHex = "EDACS WIDE"
                                    End Select
                                Case "3"
                                    SysHex = "LT"   'LTR
                                Case "8"
                                    SysHex = "MOTOROLA TYPE 2 800"
                                    SysHex_BC780 = "MOTOROLA TYPE 2 800"

                                Case Else
                                    ' For an unsupported type, the user is told the name, a type
                                    ' description and the sid, and the system falls back to the
                                    ' type-2 800 label.
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & _
                                        "Name:  " & sL(3) & vbCrLf & _
                                        "System Type:  " & GetTypeFlavor(sL(4), sL(5)) & vbCrLf & _
                                        "sid:   " & sL(1) & vbCrLf & vbCrLf & _
                                        "Will Import As A Motorola System")
                                    SysHex = "MOTOROLA TYPE 2 800"
                                    SysHex_BC780 = "MOTOROLA TYPE 2 800"
                            End Select

                            ' Passes index 2, the slot left empty when the system tag was built,
                            ' and the chosen label to ReplaceArray.
                            TN.Tag = ReplaceArray(TN.Tag.ToString, 2, SysHex)

                    End Select
            End Select

            ' Runs for every top-level node, but only site children (SIF) are changed.
            For Each tn2 As TreeNode In TN.Nodes
                sL = tn2.Tag.ToString.Split(CType(New String() {",", vbCrLf}, String()), System.StringSplitOptions.None)
                Select Case sL(0)
                    Case "SIF"
                        ' Only sites of systems labeled type-2 800 get the band check. That
                        ' includes unsupported types that fell back to this label.
                        If SysHex = "MOTOROLA TYPE 2 800" Then

                            'GET EMPTY DB TABLES
                            Dim s As String = String.Empty
                            For Each tn3 As TreeNode In tn2.Nodes
                                ' Index 2 of a frequency tag is the formatted frequency written
                                ' when the tree was built.
                                Dim SidF As String = tn3.Tag.ToString.Split(CType(New String() {",", vbCrLf}, String()), System.StringSplitOptions.None)(2)

                                ' Non-numeric entries are left out, and the trailing comma is
                                ' removed next. For example, frequencies "851.0125" and "852.5000"
                                ' give "851.0125,852.5000".
                                If IsNumericStr(SidF) = True Then
                                    s &= SidF & ","
                                End If
                            Next
                            If s.EndsWith(CStr(",")) = True Then s = s.Remove(s.Length - 1, 1)
                            'GET DB FREQS FROM RR DB

                            SysHex_BC780 = "MOTOROLA TYPE 2 800"
                            ' SysHex_BC780 is reset to the 800 label just before this check, so
                            ' each site is judged on its own frequencies. Code "1" gives the VHF
                            ' label, "2" UHF and "5" 900, while "3" and "4" keep the 800 label.
                            Select Case AnalyseFreqs(s)
                                Case "1"
                                    SysHex_BC780 = "MOTOROLA TYPE 2 VHF"
                                Case "2"
                                    SysHex_BC780 = "MOTOROLA TYPE 2 UHF"
                                Case "3", "4" 'UHF / 800 Trunking
                                Case "5" 'TYPE 1 / 900 Analog
                                    SysHex_BC780 = "MOTOROLA TYPE 2 900"
                            End Select
                        End If
                        ' Sites of systems whose type left SysHex_BC780 empty keep their tags
                        ' unchanged. All other sites get the system label, or the band-specific
                        ' label chosen for them above.
                        If SysHex_BC780 <> String.Empty Then tn2.Tag = ReplaceArray(tn2.Tag.ToString, 2, SysHex_BC780)
                End Select
            Next
        Next


    End Sub
#End Region

End Class
