' Builds and flattens tree views of RadioReference data for this form. Each node carries a
' comma-separated tag whose first field names the record kind. RetriveDataTrunking fetches one
' trunked system and hands it to RetriveDataTrunking1, which rebuilds the tree as a system node
' (SIN) holding site nodes (SIF) with their frequencies (TFQ) and talkgroup category nodes (GIN)
' with their talkgroups (TIN), then passes the tree to a routine for the radio model.
' EnumerateTreeViewGetFrequencies walks a tree and downloads subcategory frequencies as CIN
' children of level-1 nodes, and EnumerateTreeImport turns a three-level tree into a flat list of
' tags. All four share the _rr service object, _AuthInfo1, MaxTextLength and the form's check
' boxes, which choose filters and naming; Option Compare Text makes the = and Select Case string
' tests here case-insensitive, while List.Contains stays case-sensitive.
Option Compare Text
#Region "Imports"

Imports System.Web.Services.Protocols
Imports System.ComponentModel

#End Region

Partial Public Class FrmRRDBChanges_B_C

    Inherits BaseForm
#Region "Declarations"
#End Region

    ''' <summary>
    ''' Walks the tree depth-first. Only nodes at Level 1 whose tag splits into at least four comma
    ''' fields trigger a download: field 1 is the subcategory id, and each returned frequency
    ''' becomes a CIN child of that node. Every node with children is then walked in turn, including
    ''' a level-1 node's new CIN children. Those children sit at level 2, so they are passed over
    ''' without another download.
    ''' </summary>
    Private Sub EnumerateTreeViewGetFrequencies(nodecollection As TreeNodeCollection)
        ' A failing statement is skipped and execution continues with the next one. One bad
        ' channel does not stop the rest of the tree; a failed web service call stops it and
        ' raises its error to the caller.
        On Error Resume Next
        ' Without authentication info, nothing is downloaded and the tree is left unchanged.
        If _AuthInfo1 Is Nothing Then
            Exit Sub
        End If
        Dim Values As String()
        Dim Temp As String
        Dim TempIn As String
        For Each DropDown As DropDownTreeNode In nodecollection
            ' Lets the form repaint and handle input between nodes, because each level-1 node may
            ' wait on a web service call.
            Application.DoEvents()
            If DropDown.Tag IsNot Nothing Then
                If DropDown.Level = 1 Then
                    ' Example: a tag of "X,123,Name,Y" gives Values(1) = "123", so subcategory 123
                    ' is requested. Error trapping is off on the call line, so a non-numeric field
                    ' 1 also raises to the caller through CInt.
                    Values = CType(DropDown.Tag, String).Split(","c)
                    If Values IsNot Nothing Then
                        If Values.Length > 3 Then
                            Dim fq As com.radioreference.api.freq() = Nothing
                            ' Turns error trapping off for the service call alone, so a failed
                            ' download raises instead of leaving fq as Nothing and silently adding
                            ' no channels.
                            On Error GoTo 0
                            fq = _rr.getSubcatFreqs(CInt(Values(1)), _AuthInfo1)
                            On Error Resume Next
                            If fq IsNot Nothing Then
                                For n = 0 To fq.Length - 1
                                    ' Written as (A AndAlso B) = False, i.e. Not (A AndAlso B).
                                    ' With CheckBox512 checked, frequencies whose enc is 2 are
                                    ' left out; unchecked, every returned frequency is kept.
                                    If (CheckBox512.Checked = True AndAlso fq(n).enc = 2) = False Then
                                        Temp = General.RemoveAfterChar("."c, fq(n).out.ToString)
                                        Dim TempAlpha As String = String.Empty
                                        ' CheckBox1 picks the name source. Unchecked uses the
                                        ' alpha tag first and falls back to the description;
                                        ' checked uses the description first and falls back to the
                                        ' alpha tag. TempAlpha keeps the first-choice text even
                                        ' when it is empty. Example: alpha "" and description
                                        ' "Fire Dispatch" with CheckBox1 unchecked gives TempIn
                                        ' "Fire Dispatch" and TempAlpha "".
                                        If CheckBox1.Checked = False Then
                                            TempIn = General.FilterText(fq(n).alpha)
                                            TempAlpha = TempIn
                                            If TempIn.Trim = String.Empty Then
                                                TempIn = General.FilterText(fq(n).descr)
                                            End If
                                        Else
                                            TempIn = General.FilterText(fq(n).descr)
                                            TempAlpha = TempIn
                                            If TempIn.Trim = String.Empty Then
                                                TempIn = General.FilterText(fq(n).alpha)
                                            End If
                                        End If
                                        ' Mid cuts the display name to MaxTextLength characters
                                        ' before trimming; a name that ends up empty becomes
                                        ' "Unnamed Channel".
                                        TempIn = Mid(TempIn, 1, MaxTextLength).Trim
                                        If TempIn = String.Empty Then
                                            TempIn = "Unnamed Channel"
                                        End If
                                        Dim NewTreeView As New DropDownTreeNode
                                        If Not Temp.Contains(".") Then Temp &= "." 'Ensure decimal is present.
                                        ' CIN tag fields by index: 0 kind, 1 fid, 2 display name,
                                        ' 3 frequency, 4 tone, 5 mode, 6 TempAlpha, 7 first tag id
                                        ' or empty, 8 colorCode, 9 slot, 10 tg, 11 "RR=7", 12
                                        ' "scid=", 13 "fid=", 14 enc. EnumerateTreeImport reads
                                        ' index 14 to filter encrypted channels, so the field
                                        ' order must stay in step with it.
                                        NewTreeView.Tag = "CIN," & fq(n).fid & "," & TempIn & "," & Temp & "," & fq(n).tone & "," & fq(n).mode & "," & TempAlpha & "," & If(fq(n).tags IsNot Nothing AndAlso fq(n).tags.Length > 0, CStr(fq(n).tags(0).tagId), String.Empty) & "," & fq(n).colorCode & "," & fq(n).slot & "," & fq(n).tg & ",RR=7,scid=" & CStr(fq(n).scid) & ",fid=" & CStr(fq(n).fid) & "," & CStr(fq(n).enc)
                                        TreeNodeText(TempIn, NewTreeView)
                                        DropDown.Nodes.Add(NewTreeView)
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If
            ' The recursive call runs with error trapping off, so a download failure deeper in the
            ' tree propagates up through every level rather than being skipped by Resume Next.
            If DropDown.Nodes.Count > 0 Then
                On Error GoTo 0
                EnumerateTreeViewGetFrequencies(DropDown.Nodes)
                On Error Resume Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends tags to Nodes in tree order, three levels deep: each root's tag, then for each
    ''' qualifying second-level node its tag followed by the tags of its kept children. Deeper nodes
    ''' are not visited. Root tags are always added. A second-level node, and everything under it,
    ''' is left out only when CheckBox514 is checked and the node has no children.
    ''' </summary>
    Private Sub EnumerateTreeImport(ByVal InNodes As TreeNodeCollection, ByVal Nodes As List(Of String))
        For Each DropDown As DropDownTreeNode In InNodes
            Nodes.Add(DropDown.Tag.ToString)
            For Each DropDown2 As DropDownTreeNode In DropDown.Nodes
                If CheckBox514.Checked = False OrElse (CheckBox514.Checked = True AndAlso DropDown2.Nodes.Count > 0) Then 'DropDown group must have channels detected.
                    ' Splits on both commas and CRLF. StringSplitOptions.None keeps empty fields,
                    ' so indices match the positions used when the tags were built; for example,
                    ' SIF field 2 is empty when created.
                    Dim Values As String() = DropDown2.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                    Select Case Values(0)
                        Case "SIF"
                            'MOT Scanners.
                            If ScannerSingleSiteDMA = True Then
                                ' SIF fields 10 to 15 hold the six band-plan ranges and field 9
                                ' holds the rebanded flag. Joining the ranges and removing every
                                ' "-" and "," leaves text only when at least one range exists.
                                ' Example: ranges "851-380-25" and five empty ones reduce to
                                ' "85138025", so a "MOT 800 MHz Standard" site is relabelled "MOT
                                ' 800 MHz Custom"; all six empty with field 9 "1" relabels as
                                ' well.
                                If Values(2) = "MOT 800 MHz Standard" Then
                                    Dim LastRegt As String = Values(10).Trim & "," & Values(11).Trim & "," & Values(12).Trim & "," & Values(13).Trim & "," & Values(14).Trim & "," & Values(15).Trim
                                    LastRegt = LastRegt.Replace("-", ",")  'BC250D-BC785D does not use "-"
                                    If LastRegt.Replace(",", String.Empty).Trim <> String.Empty OrElse Values(9) = "1" Then
                                        Values(2) = "MOT 800 MHz Custom"
                                    End If
                                End If
                                ' z is the same list as Nodes, not a copy. The parent's tag was
                                ' added at the start of this outer iteration. FindLastIndex uses
                                ' the = operator, which is case-insensitive here, to find the
                                ' latest copy of it. The parent's tag is then rewritten with this
                                ' site's field 2 through General.ReplaceArray, and that copy in
                                ' the list is overwritten so that both agree. This happens for
                                ' every SIF in single-site DMA mode, whether or not it was
                                ' relabelled.
                                Dim z As List(Of String) = Nodes
                                Dim _result As Integer = z.FindLastIndex(Function(x) x = DropDown.Tag.ToString)
                                DropDown.Tag = General.ReplaceArray(CType(DropDown.Tag, String), 2, Values(2))
                                If _result > -1 Then Nodes(_result) = DropDown.Tag.ToString
                            End If
                        ' GIN tags need no change and fall through to be added like any other
                        ' group.
                        Case "GIN"
                    End Select
                    ' Added after any rewrite of the parent tag, so that the parent appears before
                    ' its groups in the list.
                    Nodes.Add(DropDown2.Tag.ToString)
                    For Each DropDownGroup As DropDownTreeNode In DropDown2.Nodes
                        Dim TempChan = DropDownGroup.Tag.ToString
                        Values = TempChan.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                        Dim TempLocProcessing = Values(0)
                        Select Case TempLocProcessing
                            Case "CIN"
                                ' Encryption is field 14 for CIN tags and field 8 for TIN tags, as
                                ' laid out where those tags are built. TFQ entries are always
                                ' kept, and any other kind at this level is dropped.
                                If CheckBox512.Checked = True AndAlso Values(14) = "2" Then
                                    'Do nothing as channel does not meet search criteria.
                                Else
                                    Nodes.Add(TempChan)
                                End If
                            Case "TFQ"
                                Nodes.Add(TempChan)
                            Case "TIN"
                                If CheckBox512.Checked = True AndAlso Values(8) = "2" Then
                                Else
                                    Nodes.Add(TempChan)
                                End If
                        End Select
                    Next
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Get Trunking data from webservice.
    ''' </summary>
    ''' <param name="TV">Tree view to populate.</param>
    ''' <param name="RRType">RadioReference.com Database Origin.</param>
    ''' <param name="sid">SID of system to download</param>
    Private Sub RetriveDataTrunking(ByVal TV As TreeView, ByVal RRType As String, ByVal sid As String, ByVal groupsiteList As List(Of String))
        ' Errors from the web service calls are shown to the user, and a tree left partly
        ' filled is emptied so that it is not compared.
        Try
            ' Passes 5 as the RR number that RetriveDataTrunking1 writes into each tag. A
            ' non-numeric sid fails in CInt and is reported through the general handler below.
            Dim trs As com.radioreference.api.Trs = _rr.getTrsDetails(CInt(sid), _AuthInfo1)
            RetriveDataTrunking1(TV, 5, sid, trs, groupsiteList)
        Catch soapEx As SoapException
            TV.Nodes.Clear()
            Common_PS_RF.Message(Me, soapEx.Message, False)
        Catch ex As Exception
            TV.Nodes.Clear()
            Common_PS_RF.Message(Me, ex.Message, False)
        End Try
    End Sub
    ''' <summary>
    ''' Populate treeview with system, site, talkgroup(channels)
    ''' </summary>
    ''' <param name="TV">Tree view to populate.</param>
    ''' <param name="RRType">RadioReference.com Database Origin.</param>
    ''' <param name="sid">SID of system to download</param>
    ''' <param name="trs">The download data from WS</param>
    Private Sub RetriveDataTrunking1(ByVal TV As TreeView, ByVal RRType As Integer, ByVal sid As String, ByVal trs As com.radioreference.api.Trs, ByVal groupsiteList As List(Of String))
        ' A failing statement is skipped and the next one runs. The web service calls alone
        ' raise their errors to the handlers in RetriveDataTrunking.
        On Error Resume Next
        ' When trs is Nothing, the tree is left exactly as it was, not cleared.
        If trs IsNot Nothing Then
            With trs
                Dim tfm As com.radioreference.api.TrsFleetmap = trs.fleetmap
                Dim bp As com.radioreference.api.trsBandplanDef() = trs.bandplan
                Dim FrqRange1 As String = String.Empty
                Dim FrqRange2 As String = String.Empty
                Dim FrqRange3 As String = String.Empty
                Dim FrqRange4 As String = String.Empty
                Dim FrqRange5 As String = String.Empty
                Dim FrqRange6 As String = String.Empty
                ' The tree is emptied before building, so each call replaces the previous system
                ' rather than adding to it.
                TV.Nodes.Clear() 'Clear TIN for Add.
                Application.DoEvents()
                '-------------------------------------------------------------------
                'BC250D Fleetmap Conversion.
                Dim fleetmap1 As String = String.Empty
                ' Concatenates the eight fleetmap block fields b0 to b7 in order, writing "0" for
                ' each one that is Nothing or blank, before ConvertFleetmap. Example: b0 "1" and
                ' b1 to b7 empty give "10000000". Without a fleetmap, fleetmap1 stays empty in the
                ' SIN tag.
                If tfm IsNot Nothing Then
                    If tfm.b0 IsNot Nothing AndAlso tfm.b0.Trim <> String.Empty Then fleetmap1 &= tfm.b0 Else fleetmap1 &= "0"
                    If tfm.b1 IsNot Nothing AndAlso tfm.b1.Trim <> String.Empty Then fleetmap1 &= tfm.b1 Else fleetmap1 &= "0"
                    If tfm.b2 IsNot Nothing AndAlso tfm.b2.Trim <> String.Empty Then fleetmap1 &= tfm.b2 Else fleetmap1 &= "0"
                    If tfm.b3 IsNot Nothing AndAlso tfm.b3.Trim <> String.Empty Then fleetmap1 &= tfm.b3 Else fleetmap1 &= "0"
                    If tfm.b4 IsNot Nothing AndAlso tfm.b4.Trim <> String.Empty Then fleetmap1 &= tfm.b4 Else fleetmap1 &= "0"
                    If tfm.b5 IsNot Nothing AndAlso tfm.b5.Trim <> String.Empty Then fleetmap1 &= tfm.b5 Else fleetmap1 &= "0"
                    If tfm.b6 IsNot Nothing AndAlso tfm.b6.Trim <> String.Empty Then fleetmap1 &= tfm.b6 Else fleetmap1 &= "0"
                    If tfm.b7 IsNot Nothing AndAlso tfm.b7.Trim <> String.Empty Then fleetmap1 &= tfm.b7 Else fleetmap1 &= "0"
                    fleetmap1 = ConvertFleetmap(fleetmap1)
                End If
                '-------------------------------------------------------------------
                If bp IsNot Nothing Then
                    FrqRange1 = String.Empty
                    FrqRange2 = String.Empty
                    FrqRange3 = String.Empty
                    FrqRange4 = String.Empty
                    FrqRange5 = String.Empty
                    FrqRange6 = String.Empty
                    If bp.Length > 0 Then
                        FrqRange1 = FormatFreq1(bp(0).base) & "-" & bp(0).offset & "-" & bp(0).spacing
                        FrqRange1 = FrqRange1.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    End If
                    If bp.Length > 1 Then
                        FrqRange2 = FormatFreq1(bp(1).base) & "-" & bp(1).offset & "-" & bp(1).spacing
                        FrqRange2 = FrqRange2.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    End If
                    If bp.Length > 2 Then
                        FrqRange3 = FormatFreq1(bp(2).base) & "-" & bp(2).offset & "-" & bp(2).spacing
                        FrqRange3 = FrqRange3.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    End If
                    If bp.Length > 3 Then
                        FrqRange4 = FormatFreq1(bp(3).base) & "-" & bp(3).offset & "-" & bp(3).spacing
                        FrqRange4 = FrqRange4.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    End If
                    If bp.Length > 4 Then
                        FrqRange5 = FormatFreq1(bp(4).base) & "-" & bp(4).offset & "-" & bp(4).spacing
                        FrqRange5 = FrqRange5.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    End If
                    If bp.Length > 5 Then
                        FrqRange6 = FormatFreq1(bp(5).base) & "-" & bp(5).offset & "-" & bp(5).spacing
                        FrqRange6 = FrqRange6.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                    End If
                End If

                ' TNE keeps the full filtered name for the tag, while TempIn is cut to
                ' MaxTextLength for display. An empty name becomes "Unnamed System".
                Dim TempIn As String = String.Empty
                TempIn = General.FilterText(.sName)
                Dim TNE As String = TempIn
                TempIn = Mid(TempIn, 1, MaxTextLength).Trim
                If TempIn = String.Empty Then
                    TempIn = "Unnamed System"
                End If
                Dim NewTreeView As New DropDownTreeNode
                ' SIN tag fields by index: 0 kind, 1 sid, 2 empty, 3 display name, 4 sType, 5
                ' sFlavor, 6 sVoice, 7 fleetmap, 8 to 13 ranges, 14 lat, 15 lon, 16 range, 17 full
                ' name, 18 "RR=", 19 "sid=". EnumerateTreeImport may later fill field 2 from a
                ' site.
                NewTreeView.Tag = "SIN," & sid & "," & "," & TempIn & "," & .sType & "," & .sFlavor & "," & .sVoice & "," & fleetmap1 & "," & FrqRange1 & "," & FrqRange2 & "," & FrqRange3 & "," & FrqRange4 & "," & FrqRange5 & "," & FrqRange6 & "," & FormatLocation(.lat.ToString) & "," & FormatLocation(.lon.ToString) & "," & .range & "," & TNE & ",RR=" & RRType & ",sid=" & sid
                TreeNodeText(TempIn, NewTreeView)
                TV.Nodes.Add(NewTreeView)
                On Error GoTo 0
                ' The system node is already in the tree. A failure here still reaches
                ' RetriveDataTrunking, which clears the whole tree.
                Dim Site As com.radioreference.api.TrsSite() = _rr.getTrsSites(CInt(sid), _AuthInfo1)
                On Error Resume Next
                ' Snapshots the system ranges before the site loop overwrites the FrqRange
                ' variables. Without it, a site lacking a band plan would inherit the previous
                ' site's ranges instead of the system's.
                Dim SystemRanges As String() = {FrqRange1, FrqRange2, FrqRange3, FrqRange4, FrqRange5, FrqRange6}
                If Site IsNot Nothing Then
                    Dim NewName As String = String.Empty
                    For n = 0 To Site.Length - 1
                        ' The result is that a site is kept when its "sitid=<id>" entry is in
                        ' groupsiteList, or when neither ScannerSingleSiteDMA nor CheckBox4 is
                        ' set. Example: with single-site DMA on and only "sitid=42" listed, site
                        ' 42 is built and site 43 jumps to jmp1. With both off, every site is
                        ' built.
                        If ScannerSingleSiteDMA = True OrElse ((CheckBox4.Checked AndAlso ((Not groupsiteList.Contains("sitid=" & Site(n).siteId.ToString))))) Then
                            If ScannerSingleSiteDMA = True Then
                                Select Case groupsiteList.Contains("sitid=" & Site(n).siteId.ToString)
                                    Case True
                                        GoTo jmp2
                                    Case False
                                        GoTo jmp1
                                End Select
                            Else
                                GoTo jmp1
                            End If
                        End If
jmp2:

                        ' TNE is reused here for the site's full filtered name; the display name
                        ' is cut to MaxTextLength, and an empty one becomes "Unnamed Site".
                        NewName = General.FilterText(Site(n).siteDescr)
                        TNE = NewName
                        NewName = Mid(NewName, 1, MaxTextLength).Trim
                        If NewName = String.Empty Then
                            NewName = "Unnamed Site"
                        End If
                        Dim Nac As String = String.Empty
                        Dim SiteLicenses As com.radioreference.api.TrsSiteLicense() = Site(n).siteLicenses
                        If SiteLicenses IsNot Nothing Then
                            If SiteLicenses.Length > 0 Then Nac = SiteLicenses(0).license
                        End If


                        Dim NewTreeView1 As New DropDownTreeNode
                        bp = CType(Site(n).bandplan, com.radioreference.api.trsBandplanDef())
                        ' When a site has no band plan, the ranges from the system go into this
                        ' site's tag.
                        If bp IsNot Nothing Then
                            FrqRange1 = String.Empty
                            FrqRange2 = String.Empty
                            FrqRange3 = String.Empty
                            FrqRange4 = String.Empty
                            FrqRange5 = String.Empty
                            FrqRange6 = String.Empty
                            If bp.Length > 0 Then
                                FrqRange1 = FormatFreq1(bp(0).base) & "-" & bp(0).offset & "-" & bp(0).spacing
                                FrqRange1 = FrqRange1.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                            End If
                            If bp.Length > 1 Then
                                FrqRange2 = FormatFreq1(bp(1).base) & "-" & bp(1).offset & "-" & bp(1).spacing
                                FrqRange2 = FrqRange2.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                            End If
                            If bp.Length > 2 Then
                                FrqRange3 = FormatFreq1(bp(2).base) & "-" & bp(2).offset & "-" & bp(2).spacing
                                FrqRange3 = FrqRange3.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                            End If
                            If bp.Length > 3 Then
                                FrqRange4 = FormatFreq1(bp(3).base) & "-" & bp(3).offset & "-" & bp(3).spacing
                                FrqRange4 = FrqRange4.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                            End If
                            If bp.Length > 4 Then
                                FrqRange5 = FormatFreq1(bp(4).base) & "-" & bp(4).offset & "-" & bp(4).spacing
                                FrqRange5 = FrqRange5.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                            End If
                            If bp.Length > 5 Then
                                FrqRange6 = FormatFreq1(bp(5).base) & "-" & bp(5).offset & "-" & bp(5).spacing
                                FrqRange6 = FrqRange6.Replace("k", String.Empty).Replace("K", String.Empty).Replace("h", String.Empty).Replace("H", String.Empty).Replace("z", String.Empty).Replace("Z", String.Empty)
                            End If
                        Else
                            FrqRange1 = SystemRanges(0)
                            FrqRange2 = SystemRanges(1)
                            FrqRange3 = SystemRanges(2)
                            FrqRange4 = SystemRanges(3)
                            FrqRange5 = SystemRanges(4)
                            FrqRange6 = SystemRanges(5)
                        End If
                        Dim sitelat As String = FormatLocation(Site(n).lat.ToString)
                        Dim sitlon As String = FormatLocation(Site(n).lon.ToString)
                        Dim setrange As String = Site(n).range.ToString
                        ' When both formatted coordinates are "0", the site's county is looked up
                        ' with error trapping off. The county's lat, lon and range replace the
                        ' site's values; the range also goes through FormatLocation. If the county
                        ' lookup returns Nothing, the zeros stay.
                        If sitelat = "0" AndAlso sitlon = "0" Then
                            On Error GoTo 0
                            Dim CountyInfo As com.radioreference.api.CountyInfo = _rr.getCountyInfo(Site(n).siteCtid, _AuthInfo1)
                            On Error Resume Next
                            If CountyInfo IsNot Nothing Then
                                sitelat = FormatLocation(CountyInfo.lat.ToString)
                                sitlon = FormatLocation(CountyInfo.lon.ToString)
                                setrange = FormatLocation(CountyInfo.range.ToString)
                            End If
                        End If
                        ' SIF tag fields by index: 0 kind, 1 siteId, 2 empty, 3 display name, 4
                        ' lat, 5 lon, 6 range, 7 splinter, 8 nac, 9 rebanded, 10 to 15 ranges, 16
                        ' full name, 17 ran, 18 "RR=", 19 "sitid=". EnumerateTreeImport relies on
                        ' fields 2 and 9 to 15.
                        NewTreeView1.Tag = "SIF," & Site(n).siteId & "," & "," & NewName & "," & sitelat & "," & sitlon & "," & setrange & "," & Site(n).splinter & "," & Site(n).nac & "," & Site(n).rebanded & "," & FrqRange1 & "," & FrqRange2 & "," & FrqRange3 & "," & FrqRange4 & "," & FrqRange5 & "," & FrqRange6 & "," & TNE & "," & Site(n).ran & ",RR=" & RRType & ",sitid=" & Site(n).siteId.ToString
                        TreeNodeText(NewName, NewTreeView1)
                        NewTreeView.Nodes.Add(NewTreeView1)
                        Dim trsFrequencies As com.radioreference.api.TrsSiteFreq() = Site(n).siteFreqs
                        If trsFrequencies IsNot Nothing Then
                            Dim FRQ As String
                            For y = 0 To trsFrequencies.Length - 1
                                FRQ = trsFrequencies(y).freq.ToString
                                ' Skips frequencies whose text is only zeros and dots, such as "0"
                                ' or "0.0"; "851.0125" is kept.
                                If FRQ.Replace("0", "").Replace(".", "").Trim <> String.Empty Then
                                    Dim NT1 As New DropDownTreeNode
                                    Dim Use As String = String.Empty
                                    If trsFrequencies(y).use IsNot Nothing Then Use = trsFrequencies(y).use
                                    ' For sType 12 with flavor 38 or 46, every frequency is added,
                                    ' and ch_id fills the LCN field (index 3) as well as fields 1
                                    ' and 6.
                                    If trs.sType = 12 AndAlso (trs.sFlavor = 38 OrElse trs.sFlavor = 46) Then
                                        'ATS - Set LCN and Tx freq to be the same as per RR.
                                        NT1.Tag = "TFQ," & trsFrequencies(y).ch_id & "," & FRQ & "," & trsFrequencies(y).ch_id & "," & trsFrequencies(y).colorCode & "," & Use & "," & CStr(trsFrequencies(y).ch_id)
                                        TreeNodeText(FRQ, NT1)
                                        NewTreeView1.Nodes.Add(NT1)
                                    Else
                                        Dim TestCase As Boolean
                                        ' For sType 1 or 8 with CheckBox513 checked, only uses "a"
                                        ' or "d" are kept, compared case-insensitively. In every
                                        ' other case TestCase is True and all frequencies are
                                        ' added. The GoTo only skips the Else branch.
                                        If trs.sType = 1 OrElse trs.sType = 8 Then
                                            If CheckBox513.Checked = True Then
                                                TestCase = (CheckBox513.Checked = True AndAlso (Use = "a" OrElse Use = "d"))
                                                GoTo jmp
                                            Else
                                                TestCase = True
                                            End If
                                        Else
                                            TestCase = True
                                        End If
jmp:
                                        If TestCase = True Then
                                            ' TFQ tag fields by index: 0 kind, 1 ch_id, 2
                                            ' frequency, 3 lcn, 4 colorCode, 5 use, 6 ch_id.
                                            NT1.Tag = "TFQ," & trsFrequencies(y).ch_id & "," & FRQ & "," & trsFrequencies(y).lcn & "," & trsFrequencies(y).colorCode & "," & Use & "," & CStr(trsFrequencies(y).ch_id)
                                            TreeNodeText(FRQ, NT1)
                                            NewTreeView1.Nodes.Add(NT1)
                                        End If
                                    End If
                                End If
                            Next
                        End If
' Sites that are not selected jump here straight to the next site, with no node added.
jmp1:
                    Next
                End If
                On Error GoTo 0
                ' Categories are fetched once for the whole system with error trapping off. They
                ' become children of the system node next to the sites, and ScannerSingleSiteDMA
                ' does not filter them.
                Dim Tgc As com.radioreference.api.TalkgroupCat() = _rr.getTrsTalkgroupCats(CInt(sid), _AuthInfo1) 'getting all talk groups for system.
                On Error Resume Next
                If Tgc IsNot Nothing Then
                    Dim Temp As String
                    For g1 = 0 To Tgc.Length - 1
                        ' With CheckBox4 unchecked, every category is built; checked, only those
                        ' whose "tgcid=<id>" entry is in groupsiteList.
                        If CheckBox4.Checked = False OrElse groupsiteList.Contains("tgcid=" & Tgc(g1).tgCid.ToString) Then
                            Dim NT1 As DropDownTreeNode = Nothing
                            TempIn = General.FilterText(Tgc(g1).tgCname)
                            TNE = TempIn
                            TempIn = Mid(TempIn, 1, MaxTextLength).Trim
                            If TempIn = String.Empty Then
                                TempIn = "Unnamed Group"
                            End If
                            NT1 = New DropDownTreeNode
                            ' GIN tag fields by index: 0 kind, 1 tgCid, 2 "T", 3 display name, 4
                            ' lat, 5 lon, 6 range, 7 full name, 8 "RR=", 9 "tgcid=".
                            NT1.Tag = "GIN," & Tgc(g1).tgCid & ",T" & "," & TempIn & "," & FormatLocation(Tgc(g1).lat.ToString) & "," & FormatLocation(Tgc(g1).lon.ToString) & "," & Tgc(g1).range & "," & TNE & ",RR=" & RRType & ",tgcid=" & Tgc(g1).tgCid.ToString
                            TreeNodeText(TempIn, NT1)
                            NewTreeView.Nodes.Add(NT1)
                            Dim Talkgroup As com.radioreference.api.Talkgroup() = Nothing
                            On Error GoTo 0
                            Talkgroup = _rr.getTrsTalkgroups(Tgc(g1).sid, Tgc(g1).tgCid, 0, 0, _AuthInfo1) 'Add all talk groups to the specified group in TIN.
                            On Error Resume Next
                            If Talkgroup IsNot Nothing Then
                                For i = 0 To Talkgroup.Length - 1
                                    ' Same rules as for CIN channels: enc 2 is dropped only while
                                    ' CheckBox512 is checked, and CheckBox1 picks alpha-first or
                                    ' description-first naming, with TNE holding the first choice.
                                    If (CheckBox512.Checked = True AndAlso Talkgroup(i).enc = 2) = False Then
                                        If CheckBox1.Checked = False Then
                                            Temp = General.FilterText(Talkgroup(i).tgAlpha)
                                            TNE = Temp
                                            If Temp.Trim = String.Empty Then
                                                Temp = General.FilterText(Talkgroup(i).tgDescr)
                                            End If
                                        Else
                                            Temp = General.FilterText(Talkgroup(i).tgDescr)
                                            TNE = Temp
                                            If Temp.Trim = String.Empty Then
                                                Temp = General.FilterText(Talkgroup(i).tgAlpha)
                                            End If
                                        End If
                                        Temp = Mid(Temp, 1, MaxTextLength).Trim
                                        If Temp = String.Empty Then
                                            Temp = "Unnamed Channel"
                                        End If
                                        ' A zero decimal id is replaced by the subfleet text when
                                        ' there is one. A Nothing subfleet compares equal to
                                        ' String.Empty in VB, so it keeps "0".
                                        Dim FrqDec As String = Talkgroup(i).tgDec.ToString
                                        If FrqDec = "0" AndAlso Talkgroup(i).tgSubfleet <> String.Empty Then FrqDec = Talkgroup(i).tgSubfleet
                                        Dim NT As New DropDownTreeNode
                                        ' TIN tag fields by index: 0 kind, 1 tgId, 2 display name,
                                        ' 3 decimal id or subfleet, 4 slot, 5 mode, 6 first-choice
                                        ' name, 7 first tag id or empty, 8 enc.
                                        ' EnumerateTreeImport reads index 8.
                                        NT.Tag = "TIN," & Talkgroup(i).tgId & "," & Temp & "," & FrqDec & "," & Talkgroup(i).tgSlot & "," & Talkgroup(i).tgMode & "," & TNE & "," & If(Talkgroup(i).tags IsNot Nothing AndAlso Talkgroup(i).tags.Length > 0, Talkgroup(i).tags(0).tagId.ToString, String.Empty) & "," & Talkgroup(i).enc
                                        TreeNodeText(Temp, NT)
                                        If NT1 IsNot Nothing Then
                                            NT1.Nodes.Add(NT)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
                ' The finished root collection goes to the routine matching _RadioType. A radio
                ' type not listed here leaves the tags exactly as built above.
                If TV.Nodes.Count > 0 Then
                    Select Case _RadioType
                        Case RadioType.BC250D, RadioType.BC780XLT, RadioType.BC785D
                            GetSystemType_BC780XLT_BC250D_BC785D(TV.Nodes)
                        Case RadioType.BC296D, RadioType.BC796D
                            GetSystemType_BC296D_BC796D(TV.Nodes)
                        Case RadioType.BR330T
                            GetSystemType_BCD330T(TV.Nodes)
                        Case RadioType.BCD396T
                            GetSystemType_BCD396T(TV.Nodes)
                        Case RadioType.BCT15
                            GetSystemType_BCT15(TV.Nodes)
                        Case RadioType.BCD996T
                            GetSystemType_BCD996T(TV.Nodes)
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC
                            'These units have >1000 ch. max. and do not use the DMA digital MOT emulation system.
                            GetSystemType_BC346XT_BCT15X(TV.Nodes)
                        Case RadioType.BCD396XT, RadioType.BCD996XT
                            GetSystemType_BCD396XT_BCD996XT(TV.Nodes)
                        Case RadioType.BCD325P2, RadioType.BCD996P2
                            GetSystemType_BCD325P2_BCD996P2(TV.Nodes)
                        Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT
                            GetSystemType_BCD436HP_BCD536HP(TV.Nodes)
                    End Select
                End If
            End With
        End If
    End Sub
End Class
