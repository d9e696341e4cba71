' Imports clipboard rows and DMA database files into the favorites tree, and turns stored record
' fields into display text. ExportConvertValues and GetBandPlan read one record already split into
' fields: the first formats a single field chosen by a conversion code, and the second collects a
' band plan block. Import is the shared entry point. It suspends tree redraw, dispatches on a type
' code to an importer, then selects and refreshes a node. DMA files reach that same path:
' ImportDMA builds each node's tag through DMARecordNode and passes the tags to Import as type 2.
' Option Compare Text makes every `=` and Select Case string test here case-insensitive, but
' StartsWith, EndsWith, Contains and Replace stay case-sensitive.
Option Compare Text

Imports System.Text

Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    ''' <summary>
    ''' The clipboard import dialog is held here only while it is open modally; it is disposed and
    ''' cleared as soon as ShowDialog returns.
    ''' </summary>
    Private FrmImportClipboard1 As FrmImportClipboard_A_B_C_D

    ''' <summary>
    ''' obj(1) is the index of the field in Data and obj(2) the conversion code. For example,
    ''' obj(1)=3 and obj(2)=2 with Data(3)="5" returns "5 Sec.".
    ''' </summary>
    Public Function ExportConvertValues(ByVal obj() As Object, ByVal Data() As String) As String

        ' An index at or past the end of Data returns an empty string instead of throwing.
        If CInt(obj(1)) >= Data.Length = True Then Return String.Empty

        Select Case CInt(obj(2))
            Case 0
                Return Data(CInt(obj(1)))

            Case 1
                ' Each single character is replaced, so a stored flag "0" shows as "Off" and "1"
                ' as "On".
                Return Data(CInt(obj(1))).Replace("0", "Off").Replace("1", "On")

            Case 2
                Dim mStr As String = Data(CInt(obj(1)))
                ' A blank or whitespace-only value returns empty rather than a bare " Sec.".
                If mStr.Trim = String.Empty = False Then
                    Return mStr & " Sec."
                Else
                    Return String.Empty
                End If

            Case 3
                Dim TmpTone As String = String.Empty
                Dim mStr As String = Data(CInt(obj(1)))

                ' The lockout forms are tested before the plain forms so that ",L=On" is stripped.
                ' For example, "TONE=C67.0,L=On" becomes "CTCSS 67.0", then "CTCSS 67.0Hz L/O". A
                ' non-blank value matching no prefix returns empty.
                If mStr.Trim = String.Empty = True Then
                    TmpTone = "All"
                ElseIf mStr = "TONE=Srch" Then
                    TmpTone = "CTCSS/DCS Search"
                ElseIf mStr = "NAC=Srch" Then
                    TmpTone = "Digital Search"
                ElseIf mStr.StartsWith("TONE=C") = True AndAlso mStr.Contains(",L=On") Then
                    TmpTone = mStr.Replace("TONE=C", "CTCSS ").Replace(",L=On", String.Empty) & "Hz L/O"
                ElseIf mStr.StartsWith("TONE=C") = True Then
                    TmpTone = mStr.Replace("TONE=C", "CTCSS ") & "Hz"

                ElseIf mStr.StartsWith("TONE=D") = True AndAlso mStr.Contains(",L=On") Then
                    TmpTone = mStr.Replace("TONE=D", "DCS ").Replace(",L=On", String.Empty) & " L/O"
                ElseIf mStr.StartsWith("TONE=D") = True Then
                    TmpTone = mStr.Replace("TONE=D", "DCS ")

                ElseIf mStr.StartsWith("NAC=") = True Then
                    ' The code is left-padded with zeros to three characters, so "NAC=F7" gives
                    ' "NAC 0F7".
                    TmpTone = "NAC " & mStr.Replace("NAC=", String.Empty).PadLeft(3, "0"c)

                ElseIf mStr.StartsWith("ColorCode=") = True Then
                    TmpTone = mStr.Replace("ColorCode=", "Color Code ")

                ElseIf mStr.StartsWith("RAN=") = True Then
                    TmpTone = mStr.Replace("RAN=", "RAN ")

                ElseIf mStr.StartsWith("Area=") = True Then
                    TmpTone = mStr.Replace("Area=", "Area ")
                End If

                Return TmpTone

            Case 4
                Dim mStr As String = Data(CInt(obj(1)))
                If mStr.Trim = String.Empty = False Then
                    Return mStr & " ms"
                Else
                    Return String.Empty
                End If

            Case 5
                Return Data(CInt(obj(1))).Replace("Off", "None")

            Case 6
                ' The stored service value is looked up in ServiceCodes to get its display text.
                Return FindValueByKeyInList(ServiceCodes, Data(CInt(obj(1))))

            Case 7
                Return ConvertSystemType(Data(CInt(obj(1))), True)

            Case 8
                ' Codes 8 and 9 join this field with the field after it. For example, "2" followed
                ' by "5" gives "Tone=2 / Level=5" under code 8; "Off" alone gives "Off".
                If Data(CInt(obj(1))) = "Off" Then
                    Return "Off"
                Else
                    Return "Tone=" & Data(CInt(obj(1))) & " / Level=" & Data(CInt(obj(1)) + 1)
                End If

            Case 9
                If Data(CInt(obj(1))) = "Off" Then
                    Return "Off"
                Else
                    Return Data(CInt(obj(1))) & " / " & Data(CInt(obj(1)) + 1)
                End If

            Case 10
                Return Data(CInt(obj(1))).Replace("Srch", "Search")

            Case 11
                Return Data(CInt(obj(1))).Replace("ALL", "All").Replace("ANALOG", "Analog").Replace("DIGITAL", "Digital")

            Case 12
                Return Data(CInt(obj(1))).Replace("AUTO", "Auto")

            Case 13
                Return FormatFreq1_C(Data(CInt(obj(1))))

            Case 14
                ' Code 14 ignores obj(1). It searches the whole record for the "FleetMap" marker
                ' and converts the eight fields from two to nine places after it. A record without
                ' the marker, or without nine fields after it, returns the all-"S-0" default.
                For I As Integer = 0 To Data.Length - 1
                    If Data(I) = "FleetMap" AndAlso Data.Length > I + 9 Then
                        Dim ar As New StringBuilder
                        ar.Append("B0=" & ConvertFleetMap(Data(I + 2), True) & ",")
                        ar.Append("B1=" & ConvertFleetMap(Data(I + 3), True) & ",")
                        ar.Append("B2=" & ConvertFleetMap(Data(I + 4), True) & ",")
                        ar.Append("B3=" & ConvertFleetMap(Data(I + 5), True) & ",")
                        ar.Append("B4=" & ConvertFleetMap(Data(I + 6), True) & ",")
                        ar.Append("B5=" & ConvertFleetMap(Data(I + 7), True) & ",")
                        ar.Append("B6=" & ConvertFleetMap(Data(I + 8), True) & ",")
                        ar.Append("B7=" & ConvertFleetMap(Data(I + 9), True))
                        Return ar.ToString
                    End If
                Next

                Return "B0=S-0,B1=S-0,B2=S-0,B3=S-0,B4=S-0,B5=S-0,B6=S-0,B7=S-0"

            Case 15
                ' Stored mode words are renamed to their display names; other text passes through
                ' unchanged.
                Return Data(CInt(obj(1))).Replace("Decimal", "NEXEDGE").Replace("AFS", "IDAS")

            Case 16
                Return Data(CInt(obj(1))).Replace("Srch", "Search").Replace("RAN=", "RAN ").Replace("Area=", "Area ")

            Case 17
                Dim mStr As String = Data(CInt(obj(1)))
                ' "1" means marked channels and "2" all channels; any other value, blank included,
                ' shows "Off".
                If mStr.Trim = "1" Then
                    Return "Marked Channels"
                ElseIf mStr.Trim = "2" Then
                    Return "All Channels"
                Else
                    Return "Off"
                End If

            Case 18
                Dim mStr As String = Data(CInt(obj(1)))
                ' Either "1" or "On" (any case, because of Option Compare Text) shows "On".
                If mStr.Trim = "1" OrElse mStr.Trim = "On" Then
                    Return "On"
                Else
                    Return "Off"
                End If
        End Select

        ' Conversion codes outside 0 to 18 fall through to an empty string.
        Return String.Empty

    End Function

    ''' <summary>
    ''' BandPlan is rebuilt for each marker found, from the fields starting two places after that
    ''' marker. A P25 block has 32 slots alternating frequency and tag. The other block has 24 slots
    ''' in groups of four: two frequencies, a tag and a talk group ID.
    ''' </summary>
    Public Sub GetBandPlan(ByVal Data() As String, ByRef BandPlan() As String)

        Dim IdxData As Integer
        Dim IdxList As Integer
        Dim TmpData As String
        Dim ArrayRefreshRequired As Boolean
        Dim ArrayRefreshRequiredMot As Boolean

        For IdxData = 0 To Data.Length - 1
            TmpData = Data(IdxData)

            If TmpData = "BandPlan_P25" = True Then
                ReDim BandPlan(32 - 1)
                For IdxList = 0 To BandPlan.Length - 1
                    ' Slots whose source field lies past the end of Data stay Nothing.
                    If Data.Length > IdxData + IdxList + 2 Then
                        Select Case IdxList Mod 2
                            Case 0 ' FREQ
                                BandPlan(IdxList) = FormatFreq1_C(Data(IdxData + IdxList + 2))
                                ' Val reads only a leading number, so "0", blank or non-numeric
                                ' text does not mark the plan as present.
                                If Val(Data(IdxData + IdxList + 2)) > 0 Then ArrayRefreshRequired = True

                            Case 1 ' TAG
                                BandPlan(IdxList) = FormatSpaceFreq1_C(Data(IdxData + IdxList + 2))
                                If Val(Data(IdxData + IdxList + 2)) > 0 Then ArrayRefreshRequired = True
                        End Select
                    End If
                Next
                ' When every source value is zero or blank, Nothing is returned instead of an
                ' array of formatted zeros.
                If ArrayRefreshRequired = False Then BandPlan = Nothing

            ElseIf TmpData = "BandPlan_Mot" = True Then
                ReDim BandPlan(24 - 1)
                For IdxList = 0 To BandPlan.Length - 1
                    If Data.Length > IdxData + IdxList + 2 Then
                        ' The slot position within its group of four picks the field kind. For
                        ' example, IdxList 6 gives 6 Mod 4 = 2, a tag read from Data(IdxData + 8).
                        Select Case IdxList Mod 4
                            Case 0, 1 ' Tx And Rx FREQ
                                BandPlan(IdxList) = FormatFreq1_C(Data(IdxData + IdxList + 2))
                                If Val(Data(IdxData + IdxList + 2)) > 0 Then ArrayRefreshRequiredMot = True

                            Case 2 ' TAG
                                BandPlan(IdxList) = FormatSpaceFreq1_C(Data(IdxData + IdxList + 2))
                                If Val(Data(IdxData + IdxList + 2)) > 0 Then ArrayRefreshRequiredMot = True

                            Case 3 ' TGID
                                BandPlan(IdxList) = Data(IdxData + IdxList + 2)
                                If Val(Data(IdxData + IdxList + 2)) > 0 Then ArrayRefreshRequiredMot = True
                        End Select
                    End If
                Next
                If ArrayRefreshRequiredMot = False Then BandPlan = Nothing
            End If

        Next

    End Sub

    Private Sub GetClipboardMenuItem_Click(sender As Object, e As EventArgs) Handles GetClipboardMenuItem.Click
        ' The database must be open, and a department, site or channel node (level 2 or deeper)
        ' must be selected before the modal dialog opens.
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub

        If TreeView101.IsSelectedNodes = False OrElse TreeView101.SelectedNode.Level = 0 OrElse TreeView101.SelectedNode.Level = 1 Then
            Message(Me, "Not Valid At Favorites Or System Level" & vbCr & vbCr & "Select A Department, Site, Or Channel Node", False)
        Else
            FrmImportClipboard1 = New FrmImportClipboard_A_B_C_D
            FrmImportClipboard1.ShowDialog(Me)
            FrmImportClipboard1.Dispose()
            FrmImportClipboard1 = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Type selects the importer: 1 clipboard, 2 node tags, 3 RR, 4 history log, 5 UID log, 6 FTO
    ''' log. On Error Resume Next lets the routine still end the tree update and restore the cursors
    ''' after a failing step.
    ''' </summary>
    Public Sub Import(ByVal Type As Integer, ByVal Arrlist As ArrayList, ByVal NodeList As List(Of String), ByVal FavoriteList As String, ByVal NodeHashCode As String, Optional ByVal From As Integer = 0)
        On Error Resume Next

        Dim Count As Integer

        ' Pending window messages are processed before the wait cursor is shown and redraw is
        ' suspended.
        Application.DoEvents()
        fMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Redraw stays off while nodes are added and must be paired with EndUpdate below, or the
        ' tree would stop repainting.
        TreeView101.BeginUpdate()

        Select Case Type
            Case 1
                ImportClipboard(Arrlist, Count)
            Case 2
                ImportProScanDMANonDMASentinel(NodeList, FavoriteList, NodeHashCode, From)
            Case 3
                ImportRR(NodeList, FavoriteList, NodeHashCode, TreeView101, 1, False)
                If TreeView101.IsSelectedNodes = True Then TreeView101.SelectedNode.EnsureVisible()
            Case 4
                ImportHistoryLog(Arrlist, FavoriteList, NodeHashCode)
            Case 5
                ImportUIDLog(Arrlist, FavoriteList, NodeHashCode)
            Case 6
                ImportFTOLog(Arrlist, FavoriteList, NodeHashCode)
        End Select

        TreeView101.EndUpdate()

        If TreeView101.Nodes.Count > 0 Then
            ' If nothing is selected, the first root node is selected. A level 2 node is then
            ' expanded, and any other node refreshes the grid, so a list shows its imported systems.
            If TreeView101.IsSelectedNodes = False Then TreeView101.SelectedNode = TreeView101.Nodes(0)

            Select Case TreeView101.SelectedNode.Level
                Case 2 : TreeView101.SelectedNode.ExpandAll()
                Case Else : UpdateGrid(TreeView101.SelectedNode)
            End Select
        End If
        ' The caption is refreshed after every import, whichever type ran.
        UpdateCaption()

        fMain.Cursor = System.Windows.Forms.Cursors.Arrow
        Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Rows are added under the selected group: the selected level 2 node itself, or the parent of
    ''' a selected level 3 node. The system node above that group decides how talk group IDs are
    ''' reformatted.
    ''' </summary>
    Private Sub ImportClipboard(ByVal arrlist As ArrayList, ByRef Count As Integer)

        If TreeView101.IsSelectedNodes = False Then Exit Sub

        Dim SplitCDetail() As String
        Dim ParentNode As TreeNode = Nothing
        Dim LtrOrNxdn As String = String.Empty
        Dim SplitPDetail() As String
        Dim GroupID As String

        If TreeView101.SelectedNode.Level = 2 Then
            ParentNode = TreeView101.SelectedNode

        ElseIf TreeView101.SelectedNode.Level = 3 Then
            ParentNode = TreeView101.SelectedNode.Parent
        End If

        ' In the system tag, field 6 holds the system type and field 21 the ID format. The length
        ' checks leave LtrOrNxdn empty when the tag is too short.
        SplitPDetail = ParentNode.Parent.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
        If SplitPDetail IsNot Nothing Then
            If SplitPDetail.Length > 6 AndAlso SplitPDetail(6) = "Ltr" Then
                LtrOrNxdn = "Ltr"
            ElseIf SplitPDetail.Length > 21 AndAlso SplitPDetail(6) = "Nxdn" AndAlso (SplitPDetail(21) = "Decimal" OrElse SplitPDetail(21) = "NEXEDGE") Then
                LtrOrNxdn = "Nxdn NEXEDGE"
            ElseIf SplitPDetail.Length > 21 AndAlso SplitPDetail(6) = "Nxdn" AndAlso (SplitPDetail(21) = "AFS" OrElse SplitPDetail(21) = "IDAS") Then
                LtrOrNxdn = "Nxdn IDAS"
            End If
        End If

        ' The first field of the group tag names the group kind, which fixes the column layout
        ' expected in each pasted row.
        GroupID = ParentNode.Tag.ToString.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)(0)

        For Each StrData As String In arrlist

            Dim mNode As TreeNode = Nothing
            ' Each row is split on CRLF and tab. Column 0 is the name, column 1 the frequency or
            ' ID, and columns 3 to 8 are used per group kind.
            SplitCDetail = StrData.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

            Try
            Select Case GroupID

                Case "C-Group"
                    Dim Tone As String = String.Empty
                    ' Tone keywords are tested in this order, and with case-sensitive Contains.
                    ' For example, "NAC 293" gives "NAC=293". Other text is stripped to digits and
                    ' periods: a value with a period becomes a "TONE=C" tone, and one without a
                    ' period becomes a "TONE=D" tone; an empty result gives no tone.
                    If SplitCDetail(3).Contains("NAC") = True Then
                        Tone = "NAC=" & SplitCDetail(3).Replace("NAC", String.Empty).Trim
                    ElseIf SplitCDetail(3).Contains("P25") = True Then
                        Tone = "NAC=" & SplitCDetail(3).Replace("P25", String.Empty).Trim
                    ElseIf SplitCDetail(3).Contains("RAN") = True Then
                        Tone = "RAN=" & SplitCDetail(3).Replace("RAN", String.Empty).Trim
                    ElseIf SplitCDetail(3).Contains("AREA") = True Then
                        Tone = "Area=" & SplitCDetail(3).Replace("AREA", String.Empty).Trim
                    ElseIf SplitCDetail(3).Contains("CC") = True OrElse SplitCDetail(3).Contains("COLOR CODE") = True Then
                        Tone = "ColorCode=" & SplitCDetail(3).Replace("CC", String.Empty).Replace("COLOR CODE", String.Empty).Trim
                    Else
                        If SplitCDetail(3) = "Search" Then
                            Tone = "TONE=Srch"
                        Else
                            SplitCDetail(3) = RemoveCharExceptNumbersPeriod(SplitCDetail(3))
                            If SplitCDetail(3).Contains(".") = True Then
                                Tone = "TONE=C" & SplitCDetail(3)
                            ElseIf SplitCDetail(3).Contains(".") = False AndAlso SplitCDetail(3) <> String.Empty Then
                                Tone = "TONE=D" & SplitCDetail(3)
                            End If
                        End If
                    End If

                    ' A row whose frequency column has no period is skipped because mNode stays
                    ' Nothing; the same rule applies to Site rows.
                    If SplitCDetail(1).Contains(".") = True Then mNode = AddNodeCFreq(SplitCDetail(0), FormatFreq4_C(SplitCDetail(1)), Tone, SplitCDetail(4), FindValueByValueInList(ServiceCodes, SplitCDetail(8)), String.Empty)

                Case "Site"
                    If SplitCDetail(1).Contains(".") = True Then mNode = AddNodeTFreq(FormatFreq4_C(SplitCDetail(1)), SplitCDetail(2), SplitCDetail(5), SplitCDetail(7))

                Case "T-Group"
                    Select Case LtrOrNxdn
                        ' Talk group IDs are converted to the system's ID format. When LtrOrNxdn
                        ' is empty, the ID is kept as pasted.
                        Case "Ltr" : SplitCDetail(1) = FormatTGID_LTR(SplitCDetail(1))
                        Case "Nxdn NEXEDGE" : SplitCDetail(1) = Convert_IDAS_To_NEXEDGE(SplitCDetail(1))
                        Case "Nxdn IDAS" : SplitCDetail(1) = Convert_NEXEDGE_To_IDAS(SplitCDetail(1))
                    End Select
                    mNode = AddNodeTGID(SplitCDetail(0), SplitCDetail(1), String.Empty, SplitCDetail(7), FindValueByValueInList(ServiceCodes, SplitCDetail(8)), String.Empty)

                Case "UnitID"
                    mNode = AddNodeUID(SplitCDetail(0), SplitCDetail(6))

            End Select
            Catch ex As IndexOutOfRangeException
                ' A row with too few columns for its group is not added.
                mNode = Nothing
            End Try

            ' Only rows that produced a node are added, and each one adds 1 to Count.
            If mNode Is Nothing = False Then ParentNode.Nodes.Add(mNode) : Count += 1
        Next

    End Sub

    ''' <summary>
    ''' A non-empty hash code adds the nodes to the existing list with that code. Otherwise a new
    ''' list is created, but only when FavoriteList is an empty, non-Nothing string. In any other
    ''' case nothing is added.
    ''' </summary>
    Private Sub ImportProScanDMANonDMASentinel(ByVal NodeList As List(Of String), ByVal FavoriteList As String, ByVal FavoriteListHashCode As String, Optional ByVal From As Integer = 0)
        Dim ParentNode As TreeNode = Nothing

        If FavoriteListHashCode <> String.Empty Then
            ParentNode = FindNodeByHashCode(TreeView101.Nodes, FavoriteListHashCode)
        ElseIf FavoriteList Is Nothing = False AndAlso FavoriteList = String.Empty Then
            ParentNode = AddNodeFList(GetNewNodeName_C("Favorite Import"))
            TreeView101.Nodes.Add(ParentNode)
        End If

        If ParentNode Is Nothing = False AndAlso NodeList Is Nothing = False Then
            AdddNodes(ParentNode.Nodes, NodeList)

            If From = 0 Then
                ' With From = 0, the first imported tag is found again in the tree and selected so
                ' it scrolls into view; NodeList must hold at least one entry.
                Dim N As TreeNode = FindNodeByTag(TreeView101.Nodes, NodeList(0))
                If N Is Nothing = False Then
                    TreeView101.SelectedNode = N
                    If TreeView101.IsSelectedNodes = True Then TreeView101.SelectedNode.EnsureVisible()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' A ProScan DMA database file (the records the DMA editor saves) goes into a new favorites
    ''' list: each system, group, site, channel, talk group and site frequency as its favorites record.
    ''' </summary>
    Private Sub ImportDMAMenuItem_Click(sender As Object, e As EventArgs) Handles ImportDMAMenuItem.Click
        If DBOpen = False Then Message(Me, DB_Fav_Msg1, False) : Exit Sub
        Using d As New OpenFileDialog With {.Filter = "DMA Database File (*.xml)|*.xml"}
            If d.ShowDialog(Me) = DialogResult.OK Then ImportDMA(d.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Only the first line of each Record element is used, split on commas, and records with
    ''' unknown codes are skipped. Any load or parse error shows a message and returns before
    ''' anything is imported, so a failed file adds no partial list.
    ''' </summary>
    Public Sub ImportDMA(ByVal FileName As String)
        Dim Records As New List(Of String)
        Try
            For Each Record As String In XDocument.Load(FileName).Root.Elements("Record").Select(Function(r) r.Value)
                Dim Node As TreeNode = DMARecordNode(Record.Split({vbCrLf}, StringSplitOptions.None)(0).Split(","c))
                If Node IsNot Nothing Then Records.Add(Node.Tag.ToString)
            Next
        Catch ex As Exception
            Message(Me, "Error Retriving Data From:" & vbCr & vbCr & FileName & vbCr & vbCr & ex.Message, False)
            Exit Sub
        End Try
        ' Empty strings for list name and hash code make Import create a new "Favorite Import"
        ' list holding the collected tags.
        If Records.Count > 0 Then Import(2, Nothing, Records, String.Empty, String.Empty)
        UpdateCaption()
    End Sub

    ''' <summary>The favorites node of a DMA record (SIN, GIN, SIF, CIN, TIN or TFQ fields), or Nothing.</summary>
    Private Function DMARecordNode(ByVal f() As String) As TreeNode
        ' Field returns a trimmed value, or an empty string past the end, so short records never
        ' throw. f(0) always exists because Split returns at least one element.
        Dim Field As Func(Of Integer, String) = Function(i) If(i < f.Length, f(i).Trim, String.Empty)
        ' DMA frequencies are in 100 Hz steps, favorites frequencies in Hz.
        Dim Hz As Func(Of Integer, String) = Function(i) CStr(CLng(Val(Field(i))) * 100)
        Select Case f(0)
            Case "SIN"
                ' "CNV" makes a conventional system from defaults, named from field 3. For other
                ' codes, field 2 picks the trunk type: a leading "ED" gives Edacs, "LTR" gives
                ' Ltr, text containing "P25" gives P25Standard, and anything else gives the
                ' remaining type.
                If Field(2) = "CNV" Then Return NewDefaultNode(GetSystemConvDefaults_C, 3, Field(3))
                Dim SystemType As String = If(Field(2).StartsWith("ED"), "Edacs", If(Field(2) = "LTR", "Ltr", If(Field(2).Contains("P25"), "P25Standard", "Motorola")))
                Return AddNodeTrunk(Field(3), SystemType, String.Empty, String.Empty)
            Case "GIN"
                ' A group type of "T" (any case) uses the trunk group defaults; every other value
                ' uses the conventional group defaults.
                Return NewDefaultNode(If(Field(2) = "T", GetTGroupDefaults_C(), GetCGroupDefaults_C()), 3, Field(3))
            Case "SIF"
                Return AddNodeSite(Field(3), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
            Case "CIN"
                ' The DMA tone code as shown ("67.0 Hz", "DCS 023", "Search") becomes the favorites tone.
                Dim Tone As String = ImportValidationToneConversion_B(Field(5))
                ' EndsWith and StartsWith are case-sensitive here. For example, "67.0 Hz" becomes
                ' "TONE=C67.0" and "DCS 023" becomes "TONE=D023"; any other converted text gives
                ' no tone.
                If Tone.EndsWith(" Hz") Then
                    Tone = "TONE=C" & Tone.Replace(" Hz", String.Empty)
                ElseIf Tone.StartsWith("DCS ") Then
                    Tone = "TONE=D" & Tone.Substring(4)
                Else
                    Tone = If(Tone = "Search", "TONE=Srch", String.Empty)
                End If
                ' The frequency in field 3 is scaled by Hz: "1544550" becomes 1544550 × 100 =
                ' "154455000". A non-numeric field gives "0".
                Return AddNodeCFreq(Field(2), Hz(3), Tone, Field(4), String.Empty, String.Empty)
            Case "TIN"
                Return AddNodeTGID(Field(2), Field(3), String.Empty, String.Empty, String.Empty, String.Empty)
            Case "TFQ"
                ' Site frequencies use the same 100-step scaling on field 2, with field 3 passed
                ' through as is.
                Return AddNodeTFreq(Hz(2), Field(3), String.Empty, String.Empty)
        End Select
        ' Record codes other than the six handled return Nothing, and ImportDMA skips them.
        Return Nothing
    End Function

End Class
