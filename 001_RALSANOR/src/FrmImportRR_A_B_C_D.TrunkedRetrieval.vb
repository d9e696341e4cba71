' Fetches one trunked radio system from the RadioReference web service and lays it into TreeView1
' as a tree whose Tag strings are comma-separated records. The system becomes a SIN node with SIF
' site nodes below it, each site holding TFQ frequency nodes; for some scanner models, GIN
' talkgroup-category nodes with TIN talkgroup children sit beside the sites. RetriveDataTrunking1
' builds the tree, then passes the top-level nodes to a model-specific pass chosen by _RadioType.
' That pass fills the empty third field of the system and site records;
' GetSystemType_BC780XLT_BC250D_BC785D is one such pass. The passes read records by splitting on
' commas and indexing fields, so the field order set here must match what they read. Option
' Compare Text makes every = and Select Case string test in this file case-insensitive.
Option Compare Text

Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Rebuilds TreeView1 from scratch for the system sid using the already fetched Trs object,
    ''' making more web calls for sites, county fallbacks and talkgroups, and stamps each system,
    ''' category and talkgroup-category record with RRType as "RR=n". Nothing happens when trs is
    ''' Nothing, and the tree is left as it was.
    ''' </summary>
    Private Sub RetriveDataTrunking1(RRType As Integer, sid As String, trs As com.radioreference.api.Trs)

        ' Any runtime error, such as a failed web call or a missing field, moves execution to the
        ' next statement instead of aborting. A failed assignment leaves the variable at its
        ' earlier value, so a failed getTrsSites call leaves TrsSite1 Nothing and no sites are
        ' added.
        On Error Resume Next

        If trs Is Nothing = False Then
            Dim trsfr As com.radioreference.api.trsBandplanDef()
            Dim TrsFleetmapit As com.radioreference.api.TrsFleetmap
            Dim Freq1 As String = String.Empty
            Dim Freq2 As String = String.Empty
            Dim Freq3 As String = String.Empty
            Dim Freq4 As String = String.Empty
            Dim Freq5 As String = String.Empty
            Dim Freq6 As String = String.Empty

            ' The fleetmap is read once here; when it is Nothing, TrunkStr stays empty in the
            ' system record.
            TrsFleetmapit = trs.fleetmap

            ' Clearing first means every node added below belongs to this one system, which is
            ' what the type pass at the end relies on when it walks TreeView1.Nodes.
            TreeView1.Nodes.Clear()

            ' These models address memory by bank alone; every other model shows three positions,
            ' taken from the first three entries of BankListItem.
            Select Case _RadioType
                Case RadioType.BC250D, RadioType.BCD325P2, RadioType.BCD536HP, RadioType.BC780XLT, RadioType.BC785D, RadioType.BCD996P2
                    Label510.Text = "Bank " & Bank
                Case Else
                    Label510.Text = "Bank " & BankListItem(0) & " - List " & BankListItem(1) & " - Item " & BankListItem(2)
            End Select

            ' Lets the label repaint before the blocking web calls that follow.
            Application.DoEvents()

            Dim TrunkStr As String = String.Empty
            Dim SystemName As String
            Dim NodeText As String
            Dim HoldName As String

            ' Eight block values b0 to b7 are appended in order, and any missing or blank block
            ' becomes "0". The result always holds eight parts before ConvertFleetmap sees it; for
            ' example b0 = "3" with every other block empty gives "30000000". Only b0 is tested
            ' without Trim, so a b0 of spaces is appended as it is.
            If TrsFleetmapit Is Nothing = False Then

                If TrsFleetmapit.b0 IsNot Nothing AndAlso TrsFleetmapit.b0 <> String.Empty Then
                    TrunkStr &= TrsFleetmapit.b0
                Else
                    TrunkStr &= "0"
                End If

                If TrsFleetmapit.b1 IsNot Nothing AndAlso TrsFleetmapit.b1.Trim <> String.Empty Then
                    TrunkStr &= TrsFleetmapit.b1
                Else
                    TrunkStr &= "0"
                End If

                If TrsFleetmapit.b2 IsNot Nothing AndAlso TrsFleetmapit.b2.Trim <> String.Empty Then
                    TrunkStr &= TrsFleetmapit.b2
                Else
                    TrunkStr &= "0"
                End If

                If TrsFleetmapit.b3 IsNot Nothing AndAlso TrsFleetmapit.b3.Trim <> String.Empty Then
                    TrunkStr &= TrsFleetmapit.b3
                Else
                    TrunkStr &= "0"
                End If

                If TrsFleetmapit.b4 IsNot Nothing AndAlso TrsFleetmapit.b4.Trim <> String.Empty Then
                    TrunkStr &= TrsFleetmapit.b4
                Else
                    TrunkStr &= "0"
                End If

                If TrsFleetmapit.b5 IsNot Nothing AndAlso TrsFleetmapit.b5.Trim <> String.Empty Then
                    TrunkStr &= TrsFleetmapit.b5
                Else
                    TrunkStr &= "0"
                End If

                If TrsFleetmapit.b6 IsNot Nothing AndAlso TrsFleetmapit.b6.Trim <> String.Empty Then
                    TrunkStr &= TrsFleetmapit.b6
                Else
                    TrunkStr &= "0"
                End If

                If TrsFleetmapit.b7 IsNot Nothing AndAlso TrsFleetmapit.b7.Trim <> String.Empty Then
                    TrunkStr &= TrsFleetmapit.b7
                Else
                    TrunkStr &= "0"
                End If

                ' ConvertFleetmap's result replaces the raw block string and is stored as the
                ' eighth field of the system record.
                TrunkStr = ConvertFleetmap(TrunkStr)

            End If

            ' At most the first six bandplan entries are kept, each as "base-offset-spacing". Base
            ' goes through FormatFreq1, and every k, h and z in either case is then removed, which
            ' strips unit suffixes: a spacing of "12.5kHz" ends up as "12.5". Later entries are
            ' ignored.
            trsfr = trs.bandplan
            If trsfr Is Nothing = False Then
                ' Cleared before filling, so slots beyond the bandplan's length stay empty rather
                ' than keeping older text.
                Freq1 = String.Empty
                Freq2 = String.Empty
                Freq3 = String.Empty
                Freq4 = String.Empty
                Freq5 = String.Empty
                Freq6 = String.Empty

                If trsfr.Length > 0 Then
                    Freq1 = String.Concat(General.FormatFreq1(trsfr(0).base), "-", trsfr(0).offset, "-", trsfr(0).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                End If
                If trsfr.Length > 1 Then
                    Freq2 = String.Concat(General.FormatFreq1(trsfr(1).base), "-", trsfr(1).offset, "-", trsfr(1).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                End If
                If trsfr.Length > 2 Then
                    Freq3 = String.Concat(General.FormatFreq1(trsfr(2).base), "-", trsfr(2).offset, "-", trsfr(2).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                End If
                If trsfr.Length > 3 Then
                    Freq4 = String.Concat(General.FormatFreq1(trsfr(3).base), "-", trsfr(3).offset, "-", trsfr(3).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                End If
                If trsfr.Length > 4 Then
                    Freq5 = String.Concat(General.FormatFreq1(trsfr(4).base), "-", trsfr(4).offset, "-", trsfr(4).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                End If
                If trsfr.Length > 5 Then
                    Freq6 = String.Concat(General.FormatFreq1(trsfr(5).base), "-", trsfr(5).offset, "-", trsfr(5).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                End If
            End If

            SystemName = String.Empty

            ' HoldName keeps the full filtered name for the record, while SystemName is cut to its
            ' first MaxTextLength characters and trimmed for display and the name field.
            SystemName = General.FilterText(trs.sName)
            HoldName = SystemName

            SystemName = Mid(SystemName, 1, MaxTextLength).Trim

            ' An empty or all-blank name becomes a placeholder, so the node always has visible
            ' text.
            If SystemName = String.Empty Then
                SystemName = "Unnamed System"
            End If

            Dim TreeNode1 As New System.Windows.Forms.TreeNode()
            'SIN=System Information
            'SysID, STMP/SIN, RRID, Name, Type, Flavor/VOICE, CTID/CNV, TrunkMapStr, Freq1, Freq2, Freq3, Freq4, Freq5, Freq6, Latitude, Longitude, Range, OrigAlphaTag, TrunkShift, TrunkWait, ChkMotoIDInfo
            NodeText = "SIN" & "," & sid & ","
            ' The record's fields, numbered from 0 after splitting on commas, are: 0 SIN, 1 sid, 2
            ' left empty for the type pass, 3 name, 4 sType, 5 sFlavor, 6 sVoice, 7 fleetmap, 8 to
            ' 13 bandplan, 14 and 15 location, 16 range, 17 full name, 18 RR=n, 19 sid=n. Any
            ' comma inside a value would shift every later field.
            TreeNode1.Tag = NodeText & "," & SystemName & "," & CStr(trs.sType) & "," & CStr(trs.sFlavor) & "," & CStr(trs.sVoice) & "," & TrunkStr & "," & Freq1 & "," & Freq2 & "," & Freq3 & "," & Freq4 & "," & Freq5 & "," & Freq6 & "," & General.FormatLocation(trs.lat.ToString) & "," & General.FormatLocation(trs.lon.ToString) & "," & CStr(trs.range) & "," & HoldName & "," & "RR=" & CStr(RRType) & "," & "sid=" & sid
            ' TreeNodeText sets the visible node text from the shortened name; the Tag keeps the
            ' record data.
            General.TreeNodeText(SystemName, TreeNode1)
            TreeView1.Nodes.Add(TreeNode1)

            'SIF=Site Frequency Information
            'SiteID, STMP/SIF, RRID, Name, Latitude, Longitude, Range, Splinter
            Dim SiteName As String = String.Empty
            ' Sites come from a separate call keyed by sid. Each site becomes one SIF child of the
            ' system node, in the order the service returns them.
            Dim TrsSite1() As com.radioreference.api.TrsSite = rr.getTrsSites(sid, AuthInfo1)
            If TrsSite1 Is Nothing = False Then
                For intCurrentRow3 As Integer = 0 To TrsSite1.Length - 1

                    SiteName = String.Empty

                    ' Same naming rule as the system: the full filtered description goes to
                    ' HoldName, a truncated copy goes to the node, and an empty result becomes a
                    ' placeholder.
                    SiteName = General.FilterText(TrsSite1(intCurrentRow3).siteDescr)
                    HoldName = SiteName

                    SiteName = Mid(SiteName, 1, MaxTextLength).Trim

                    If SiteName = String.Empty Then
                        SiteName = "Unnamed Site"
                    End If

                    Dim LicenceIt As String = String.Empty
                    Dim TrsSiteLicense1() As com.radioreference.api.TrsSiteLicense = TrsSite1(intCurrentRow3).siteLicenses
                    If TrsSiteLicense1 Is Nothing = False Then
                        If TrsSiteLicense1.Length > 0 Then
                            LicenceIt = TrsSiteLicense1(0).license
                        End If
                    End If

                    Dim TreeNode2 As New System.Windows.Forms.TreeNode()

                    ' Because of the fallback below, trsfr is never Nothing after this, so all six
                    ' site slots are always reset. A site with no bandplan and a system with none
                    ' both end with six empty slots.
                    trsfr = TrsSite1(intCurrentRow3).bandplan
                    ' A site without its own bandplan uses the system bandplan, or empty slots.
                    If trsfr Is Nothing Then trsfr = If(trs.bandplan, New com.radioreference.api.trsBandplanDef() {})
                    If trsfr Is Nothing = False Then
                        Freq1 = String.Empty
                        Freq2 = String.Empty
                        Freq3 = String.Empty
                        Freq4 = String.Empty
                        Freq5 = String.Empty
                        Freq6 = String.Empty

                        If trsfr.Length > 0 Then
                            Freq1 = String.Concat(General.FormatFreq1(trsfr(0).base), "-", trsfr(0).offset, "-", trsfr(0).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                        End If
                        If trsfr.Length > 1 Then
                            Freq2 = String.Concat(General.FormatFreq1(trsfr(1).base), "-", trsfr(1).offset, "-", trsfr(1).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                        End If
                        If trsfr.Length > 2 Then
                            Freq3 = String.Concat(General.FormatFreq1(trsfr(2).base), "-", trsfr(2).offset, "-", trsfr(2).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                        End If
                        If trsfr.Length > 3 Then
                            Freq4 = String.Concat(General.FormatFreq1(trsfr(3).base), "-", trsfr(3).offset, "-", trsfr(3).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                        End If
                        If trsfr.Length > 4 Then
                            Freq5 = String.Concat(General.FormatFreq1(trsfr(4).base), "-", trsfr(4).offset, "-", trsfr(4).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                        End If
                        If trsfr.Length > 5 Then
                            Freq6 = String.Concat(General.FormatFreq1(trsfr(5).base), "-", trsfr(5).offset, "-", trsfr(5).spacing).Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                        End If
                    End If

                    ' Site coordinates go through the same FormatLocation as the system's, so a
                    ' missing position shows up as "0".
                    Dim sitelatitude As String = General.FormatLocation(TrsSite1(intCurrentRow3).lat.ToString)
                    Dim sitelongitude As String = General.FormatLocation(TrsSite1(intCurrentRow3).lon.ToString)
                    Dim siterange As String = TrsSite1(intCurrentRow3).range.ToString

                    ' Only when both coordinates come out as "0" is the site's county looked up by
                    ' siteCtid. The county's latitude, longitude and range then replace all three
                    ' site values together; if the lookup returns Nothing, the zeros stay.
                    If sitelatitude = "0" AndAlso sitelongitude = "0" Then
                        Dim MetroCountyInfo1 As com.radioreference.api.CountyInfo = rr.getCountyInfo(TrsSite1(intCurrentRow3).siteCtid, AuthInfo1)
                        If MetroCountyInfo1 Is Nothing = False Then
                            sitelatitude = General.FormatLocation(MetroCountyInfo1.lat.ToString)
                            sitelongitude = General.FormatLocation(MetroCountyInfo1.lon.ToString)
                            siterange = MetroCountyInfo1.range.ToString
                        End If
                    End If

                    ' Site record fields: 0 SIF, 1 siteId, 2 left empty for the type pass to fill,
                    ' 3 name, 4 and 5 location, 6 range, 7 splinter, 8 nac, 9 rebanded, 10 to 15
                    ' bandplan, 16 full name, 17 ran, 18 RR=n, 19 sitid=n.
                    TreeNode2.Tag = "SIF" & "," & TrsSite1(intCurrentRow3).siteId & "," & _
                                    "," & SiteName & "," & _
                                    sitelatitude & "," & _
                                    sitelongitude & "," & _
                                    siterange & "," & _
                                    CStr(TrsSite1(intCurrentRow3).splinter) & "," & TrsSite1(intCurrentRow3).nac & "," & _
                                    TrsSite1(intCurrentRow3).rebanded & "," & _
                                    Freq1 & "," & _
                                    Freq2 & "," & _
                                    Freq3 & "," & _
                                    Freq4 & "," & _
                                    Freq5 & "," & _
                                    Freq6 & "," & _
                                    HoldName & "," & _
                                    TrsSite1(intCurrentRow3).ran & "," & _
                                    "RR=" & RRType & "," & _
                                    "sitid=" & TrsSite1(intCurrentRow3).siteId.ToString

                    General.TreeNodeText(SiteName, TreeNode2)
                    TreeNode1.Nodes.Add(TreeNode2)

                    ' Each site's frequencies become TFQ children of that site node. The type pass
                    ' later reads field 2 of each of them as the frequency.
                    Dim TrsSiteFreq1() As com.radioreference.api.TrsSiteFreq = TrsSite1(intCurrentRow3).siteFreqs
                    If TrsSiteFreq1 Is Nothing = False Then

                        'TFQ=Frequency Information
                        For intCurrentRow4 As Integer = 0 To TrsSiteFreq1.Length - 1
                            Dim siteFreqStr As String = TrsSiteFreq1(intCurrentRow4).freq.ToString
                            ' Frequencies made only of zeros, dots and spaces are skipped, so "0"
                            ' or "0.0000" adds no node while "851.0125" does.
                            If siteFreqStr.Replace("0", "").Replace(".", "").Trim <> String.Empty Then
                                Dim TreeNode3 As New System.Windows.Forms.TreeNode()

                                Dim temptxt As String = String.Empty
                                ' A missing use value becomes an empty string, so the record's
                                ' modulation field and the "a"/"d" test below never see Nothing.
                                If TrsSiteFreq1(intCurrentRow4).use IsNot Nothing Then
                                    temptxt = TrsSiteFreq1(intCurrentRow4).use
                                End If

                                'SiteID=System Type -> 12
                                If trs.sType = 12 AndAlso (trs.sFlavor = 38 OrElse trs.sFlavor = 46) Then
                                    'TFQ	Channel ID	Frequency	     LCN 	Color Code	Modulation	Slot
                                    TreeNode3.Tag = "TFQ" & "," & TrsSiteFreq1(intCurrentRow4).ch_id & "," & siteFreqStr & "," & TrsSiteFreq1(intCurrentRow4).ch_id & "," & TrsSiteFreq1(intCurrentRow4).colorCode & "," & temptxt & "," & TrsSiteFreq1(intCurrentRow4).ch_id
                                    ' For sType 12 with flavor 38 or 46, the record puts ch_id in
                                    ' the LCN field instead of lcn. This is done for every radio
                                    ' model, and Continue For skips the model-specific handling
                                    ' below.
                                    General.TreeNodeText(siteFreqStr, TreeNode3)
                                    TreeNode2.Nodes.Add(TreeNode3)
                                    Continue For
                                End If

                                ' TFQ record fields: 0 TFQ, 1 ch_id, 2 frequency, 3 LCN, 4 color
                                ' code, 5 use, 6 ch_id again in the slot field.
                                Select Case _RadioType
                                    'TFQ=Frequency Information
                                    Case RadioType.BC250D, RadioType.BCD325P2, RadioType.BCD536HP, RadioType.BC780XLT, RadioType.BC785D, RadioType.BCD996P2
                                        'SiteID, STMP/TFQ, Channel ID, Frequency, LCN, Color Code, Modulation, Slot
                                        TreeNode3.Tag = "TFQ" & "," & TrsSiteFreq1(intCurrentRow4).ch_id & "," & siteFreqStr & "," & TrsSiteFreq1(intCurrentRow4).lcn & "," & TrsSiteFreq1(intCurrentRow4).colorCode & "," & temptxt & "," & TrsSiteFreq1(intCurrentRow4).ch_id
                                        ' These models always get every nonzero frequency, with no
                                        ' filtering by use.
                                        General.TreeNodeText(siteFreqStr, TreeNode3)
                                        TreeNode2.Nodes.Add(TreeNode3)
                                    Case Else
                                        Dim Result As Boolean
                                        ' For other models on sType 1 or 8 with CheckBox513
                                        ' ticked, only frequencies whose use is "a" or "d" are
                                        ' added, and Option Compare Text lets "A" and "D" match
                                        ' too. With the box clear, or for other system types,
                                        ' every nonzero frequency is kept.
                                        If trs.sType = 1 OrElse trs.sType = 8 Then     'P25 sytems or tdma
                                            If CheckBox513.Checked = True Then
                                                Result = CheckBox513.Checked = True AndAlso (temptxt = "a" OrElse temptxt = "d")
                                            Else
                                                Result = True
                                            End If
                                        Else
                                            Result = True
                                        End If

                                        If Result = True Then
                                            ' Same record layout as the unfiltered branch, so the
                                            ' type passes read both the same way.
                                            TreeNode3.Tag = "TFQ" & "," & TrsSiteFreq1(intCurrentRow4).ch_id & "," & siteFreqStr & "," & TrsSiteFreq1(intCurrentRow4).lcn & "," & TrsSiteFreq1(intCurrentRow4).colorCode & "," & temptxt & "," & TrsSiteFreq1(intCurrentRow4).ch_id
                                            General.TreeNodeText(siteFreqStr, TreeNode3)
                                            TreeNode2.Nodes.Add(TreeNode3)
                                        End If
                                End Select
                            End If
                        Next
                    End If
                Next
            End If

            'if RR has added talkgroup info to everything then get that stuff.

            Select Case _RadioType
                ' Talkgroups are fetched only for these models. BCD536HP is also in the bank-only
                ' list above, so it gets both treatments.
                Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT
                    ' Each category becomes a GIN node added straight under the system node,
                    ' beside the site nodes, so a pass walking system children meets both SIF and
                    ' GIN records.
                    Dim TrsTalkgroupCat1() As com.radioreference.api.TalkgroupCat = rr.getTrsTalkgroupCats(sid, AuthInfo1)
                    If TrsTalkgroupCat1 Is Nothing = False Then

                        'GIN=Alpha Group Tag Information
                        Dim Tag As String = String.Empty
                        Dim Alpha As String
                        For intCurrentRow4 As Integer = 0 To TrsTalkgroupCat1.Length - 1
                            Dim TreeNode4 As System.Windows.Forms.TreeNode = Nothing

                            Alpha = String.Empty
                            HoldName = String.Empty

                            ' Category names follow the same rule: HoldName keeps the full
                            ' filtered name, the node gets a truncated copy, and an empty result
                            ' gets a placeholder.
                            Alpha = General.FilterText(TrsTalkgroupCat1(intCurrentRow4).tgCname)
                            HoldName = Alpha
                            Alpha = Mid(Alpha, 1, MaxTextLength).Trim

                            If Alpha = String.Empty Then
                                Alpha = "Unnamed Group"
                            End If

                            TreeNode4 = New System.Windows.Forms.TreeNode
                            ' GIN record fields: 0 GIN, 1 tgCid, 2 the letter T, 3 name, 4 and 5
                            ' location, 6 range, 7 full name, 8 RR=n, 9 tgcid=n.
                            TreeNode4.Tag = "GIN" & "," & TrsTalkgroupCat1(intCurrentRow4).tgCid & "," & "T" & "," & Alpha & "," & General.FormatLocation(TrsTalkgroupCat1(intCurrentRow4).lat.ToString) & "," & General.FormatLocation(TrsTalkgroupCat1(intCurrentRow4).lon.ToString) & "," & TrsTalkgroupCat1(intCurrentRow4).range & "," & HoldName & "," & "RR=" & RRType & "," & "tgcid=" & TrsTalkgroupCat1(intCurrentRow4).tgCid.ToString
                            General.TreeNodeText(Alpha, TreeNode4)
                            TreeNode1.Nodes.Add(TreeNode4)

                            Dim TrsTalkgroup1() As com.radioreference.api.Talkgroup = Nothing
                            ' Talkgroups are requested per category, using the sid carried on the
                            ' category record, with zero for both middle arguments.
                            TrsTalkgroup1 = rr.getTrsTalkgroups(TrsTalkgroupCat1(intCurrentRow4).sid, TrsTalkgroupCat1(intCurrentRow4).tgCid, 0, 0, AuthInfo1)
                            If TrsTalkgroup1 Is Nothing = False Then

                                'TIN=Talkgroup Information
                                For intCurrentRow5 As Integer = 0 To TrsTalkgroup1.Length - 1

                                    ' CheckBox1 picks which text names a talkgroup: clear prefers
                                    ' the alpha tag, ticked prefers the description, and each
                                    ' falls back to the other when blank. HoldName keeps the
                                    ' preferred text even when it was blank and the fallback was
                                    ' used.
                                    If CheckBox1.Checked = False Then
                                        Alpha = General.FilterText(TrsTalkgroup1(intCurrentRow5).tgAlpha)
                                        HoldName = Alpha
                                        If Alpha.Trim = String.Empty Then
                                            Alpha = General.FilterText(TrsTalkgroup1(intCurrentRow5).tgDescr)
                                        End If
                                    Else
                                        Alpha = General.FilterText(TrsTalkgroup1(intCurrentRow5).tgDescr)
                                        HoldName = Alpha
                                        If Alpha.Trim = String.Empty Then
                                            Alpha = General.FilterText(TrsTalkgroup1(intCurrentRow5).tgAlpha)
                                        End If
                                    End If

                                    ' The chosen name is cut to MaxTextLength and trimmed; only
                                    ' when both texts are blank does the placeholder appear.
                                    Alpha = Mid(Alpha, 1, MaxTextLength).Trim

                                    If Alpha = String.Empty Then
                                        Alpha = "Unnamed Channel"
                                    End If

                                    ' The decimal ID is used unless it is "0" and a subfleet value
                                    ' exists; for example tgDec 0 with tgSubfleet "1-02" gives
                                    ' "1-02".
                                    Tag = TrsTalkgroup1(intCurrentRow5).tgDec.ToString
                                    If Tag = "0" AndAlso TrsTalkgroup1(intCurrentRow5).tgSubfleet <> String.Empty Then
                                        Tag = TrsTalkgroup1(intCurrentRow5).tgSubfleet
                                    End If

                                    Dim TreeNode5 As New System.Windows.Forms.TreeNode()
                                    ' TIN record fields: 0 TIN, 1 tgId, 2 name, 3 decimal or
                                    ' subfleet ID, 4 slot, 5 mode, 6 preferred raw name, 7 first
                                    ' tag's tagId or empty when there are none, 8 enc.
                                    TreeNode5.Tag = "TIN" & "," & TrsTalkgroup1(intCurrentRow5).tgId & "," & _
                                        Alpha & "," & _
                                        Tag & "," & _
                                        TrsTalkgroup1(intCurrentRow5).tgSlot & "," & _
                                        TrsTalkgroup1(intCurrentRow5).tgMode & "," & _
                                        HoldName & "," & _
                                        If(TrsTalkgroup1(intCurrentRow5).tags IsNot Nothing AndAlso TrsTalkgroup1(intCurrentRow5).tags.Length > 0, TrsTalkgroup1(intCurrentRow5).tags(0).tagId.ToString, String.Empty) & "," & _
                                        TrsTalkgroup1(intCurrentRow5).enc

                                    General.TreeNodeText(Alpha, TreeNode5)
                                    ' TreeNode4 was created just above for this category, so each
                                    ' talkgroup lands under its own category node.
                                    If TreeNode4 Is Nothing = False Then
                                        TreeNode4.Nodes.Add(TreeNode5)
                                    End If
                                Next
                            End If
                        Next
                    End If
            End Select

            ' The model-specific pass runs last because it rewrites the empty third field of
            ' records already in the tree. Models not listed here keep that field empty.
            If TreeView1.Nodes.Count > 0 Then
                Select Case _RadioType
                    Case RadioType.BC250D, RadioType.BC780XLT, RadioType.BC785D
                        GetSystemType_BC780XLT_BC250D_BC785D(TreeView1.Nodes)
                    Case RadioType.BC296D, RadioType.BC796D
                        GetSystemType_BC296D_BC796D(TreeView1.Nodes)
                    Case RadioType.BR330T
                        GetSystemType_BCD330T(TreeView1.Nodes)
                    Case RadioType.BCD396T
                        GetSystemType_BCD396T(TreeView1.Nodes)
                    Case RadioType.BCT15
                        GetSystemType_BCT15(TreeView1.Nodes)
                    Case RadioType.BCD996T
                        GetSystemType_BCD996T(TreeView1.Nodes)
                    Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC
                        GetSystemType_BC346XT_BCT15X(TreeView1.Nodes)
                    Case RadioType.BCD396XT, RadioType.BCD996XT
                        GetSystemType_BCD396XT_BCD996XT(TreeView1.Nodes)
                    Case RadioType.BCD325P2, RadioType.BCD996P2
                        GetSystemType_BCD325P2_BCD996P2(TreeView1.Nodes)
                    Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E,
                         RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT
                        GetSystemType_BCD436HP_BCD536HP(TreeView1.Nodes)
                    Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                        GetSystemType_BCD160DN_BCD260DN(TreeView1.Nodes)
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Assigns scanner system-type names for the BC780XLT, BC250D and BC785D. For each top-level
    ''' SIN record, it maps sType (field 4) and sFlavor (field 5) to a type name and writes it into
    ''' field 2. For each SIF child, it writes a band-specific name into field 2, which for Motorola
    ''' Type 2 800 systems is chosen by analysing the site's frequencies. SysTypeStr and SysFavStr
    ''' carry over between iterations and are reset only when a non-CNV SIN record is met.
    ''' </summary>
    Private Sub GetSystemType_BC780XLT_BC250D_BC785D(ByVal InNodes As System.Windows.Forms.TreeNodeCollection)

        Dim TempArray() As String

        Dim SysTypeStr As String
        Dim SysFavStr As String

        SysTypeStr = String.Empty
        SysFavStr = String.Empty

        For Each TreeNode1 As System.Windows.Forms.TreeNode In InNodes
            ' Splitting on both commas and CRLF means a line break inside any value also counts as
            ' a field break.
            TempArray = TreeNode1.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case TempArray(0)
                'SIN=System Information
                'SysID, STMP/SIN, RRID, Name, Type, Flavor/VOICE, CTID/CNV, TrunkMapStr, Freq1, Freq2, Freq3, Freq4, Freq5, Freq6, Latitude, Longitude, Range, OrigAlphaTag, TrunkShift, TrunkWait, ChkMotoIDInfo
                Case "SIN"
                    ' Records whose field 2 is already CNV keep their existing values. Records
                    ' built by RetriveDataTrunking1 have that field empty, so they take the Else
                    ' branch.
                    Select Case TempArray(2)
                        Case "CNV"
                        Case Else
                            SysTypeStr = String.Empty
                            SysFavStr = String.Empty

                            Select Case TempArray(4)    'BC780XLT_BC250D_BC785D
                                Case "1"
                                    ' sType 1 with flavor 1 maps to Motorola Type 1; any other
                                    ' flavor maps to Type 2 800. Both SysTypeStr and SysFavStr are
                                    ' set, so sites take the same name.
                                    Select Case TempArray(5)
                                        Case "1"
                                            SysTypeStr = "MOTOROLA TYPE 1"
                                            SysFavStr = "MOTOROLA TYPE 1"
                                        Case Else
                                            SysTypeStr = "MOTOROLA TYPE 2 800"
                                            SysFavStr = "MOTOROLA TYPE 2 800"
                                    End Select
                                Case "2"
                                    ' EDACS flavors 10 and 11 map to narrow, 22 to SCAT, and
                                    ' anything else to wide. SysFavStr stays empty here, as it
                                    ' does for LT, so those site records keep an empty field 2.
                                    Select Case TempArray(5)
                                        Case "10", "11"
                                            SysTypeStr = "EDACS NARROW"
                                        Case "22"
                                            SysTypeStr = "EDACS SCAT"
                                        Case Else
                                            SysTypeStr = "EDACS WIDE"
                                    End Select
                                Case "3"
                                    SysTypeStr = "LT"
                                Case "8"
                                    SysTypeStr = "MOTOROLA TYPE 2 800"
                                    SysFavStr = "MOTOROLA TYPE 2 800"
                                Case Else
                                    ' Unmapped types trigger a warning that shows the name, the
                                    ' type and flavor from GetTypeFlavor, and the sid. They are
                                    ' then handled exactly like Motorola Type 2 800, including the
                                    ' frequency analysis of each site.
                                    Common_PS_RF.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & _
                                        "Name:  " & TempArray(3) & vbCrLf & _
                                        "System Type:  " & GetTypeFlavor(TempArray(4), TempArray(5)) & vbCrLf & _
                                        "sid:   " & TempArray(1) & vbCrLf & vbCrLf & _
                                        "Will Import As A Motorola System", False)
                                    SysTypeStr = "MOTOROLA TYPE 2 800"
                                    SysFavStr = "MOTOROLA TYPE 2 800"
                            End Select

                            ' ReplaceArray puts the type name into field 2 of the SIN record, the
                            ' slot the builder left empty.
                            TreeNode1.Tag = General.ReplaceArray(TreeNode1.Tag.ToString, 2, SysTypeStr)
                    End Select
            End Select

            ' Every child of the system node is visited, but only SIF records are changed; GIN
            ' records fall through the Select untouched.
            For Each TreeNode2 As System.Windows.Forms.TreeNode In TreeNode1.Nodes
                TempArray = TreeNode2.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case TempArray(0)
                    'SIF=Site Frequency Information
                    'SiteID, STMP/SIF, RRID, Name, Latitude, Longitude, Range, Splinter
                    Case "SIF"
                        ' Only Motorola Type 2 800 systems are split by band per site, using the
                        ' frequencies of that site's TFQ children.
                        If SysTypeStr = "MOTOROLA TYPE 2 800" Then
                            Dim freq1 As String = String.Empty
                            For Each TreeNode3 As System.Windows.Forms.TreeNode In TreeNode2.Nodes
                                Dim TempArray1() As String = TreeNode3.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                                Dim FreqStr As String = TempArray1(2)

                                ' Field 2 of each TFQ record is the frequency. Only values
                                ' IsNumericStr accepts are joined, so "851.0125,852.0125," is
                                ' built and then loses its trailing comma.
                                If Common_PS_RF.IsNumericStr(FreqStr) = True Then freq1 &= FreqStr & ","
                            Next
                            If freq1.EndsWith(",") = True Then freq1 = freq1.Remove(freq1.Length - 1, 1)
                            SysFavStr = "MOTOROLA TYPE 2 800"
                            ' SysFavStr is reset to 800 for each site before analysis, so one
                            ' site's band never leaks into the next. AnalyseFreqs result "1" gives
                            ' VHF, "2" UHF and "5" 900; "3", "4" or any other result keep 800.
                            Select Case AnalyseFreqs(freq1)
                                Case "1"
                                    SysFavStr = "MOTOROLA TYPE 2 VHF"
                                Case "2"
                                    SysFavStr = "MOTOROLA TYPE 2 UHF"
                                Case "3", "4"
                                Case "5"
                                    SysFavStr = "MOTOROLA TYPE 2 900"
                            End Select
                        End If
                        ' An empty SysFavStr, as for EDACS or LT, leaves field 2 of the site
                        ' record empty.
                        If SysFavStr <> String.Empty Then
                            TreeNode2.Tag = General.ReplaceArray(TreeNode2.Tag.ToString, 2, SysFavStr)
                        End If

                End Select
            Next
        Next

    End Sub

End Class
