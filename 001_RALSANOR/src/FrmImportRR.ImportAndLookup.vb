' Imports checked TreeView entries into whichever of DynDB_A, DynDB_B or DynDB_C is loaded.
' EnumerateTreeImport flattens the checked system, site or group, and channel nodes into a list of
' Tag strings and counts, which Button512_Click checks before handing the list over. TextBox511's
' TextChanged handler keeps the shared Bank and startingchanneltrunklist in step with the typed
' starting channel, and Button512_Click reads both, so the channel must be entered before
' importing. Other handlers run zipcode, callsign and proximity lookups through rr, prepend the
' results to TextBox101, and fetch trunked data by id between Common_Disable and Common_Enable.
' Because of Option Compare Text, every string = and Select Case here ignores case.
Option Compare Text
Imports System.Text.RegularExpressions

Partial Public Class FrmImportRR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Trunk-list position of the starting channel, recomputed on each TextBox511 change and passed
    ''' to DynDB_A.Import. It keeps its old value if the text is not numeric.
    ''' </summary>
    Private startingchanneltrunklist As Integer

    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Public WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents Button512 As System.Windows.Forms.Button
    Public WithEvents TextBox101 As System.Windows.Forms.TextBox
    Public WithEvents Button2002 As System.Windows.Forms.Button
    Public WithEvents TextBox2001 As System.Windows.Forms.TextBox
    Public WithEvents RadioButton2001 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton2002 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton2003 As System.Windows.Forms.RadioButton
    Public WithEvents Label2004 As System.Windows.Forms.Label
    Public WithEvents TextBox2004 As System.Windows.Forms.TextBox
    Public WithEvents Label2003 As System.Windows.Forms.Label
    Public WithEvents TextBox2003 As System.Windows.Forms.TextBox
    Public WithEvents Label2002 As System.Windows.Forms.Label
    Public WithEvents TextBox2002 As System.Windows.Forms.TextBox
    Public WithEvents Label2005 As System.Windows.Forms.Label
    Public WithEvents ComboBox2001 As System.Windows.Forms.ComboBox
    Public WithEvents Label2001 As System.Windows.Forms.Label

    ''' <summary>
    ''' Only the first of DynDB_A, DynDB_B and DynDB_C that is not Nothing is used, and each branch
    ''' walks the tree itself. Every early exit re-enables Button512 and restores both cursors, so
    ''' any new validation must do the same. Under On Error Resume Next, a failing statement is
    ''' skipped and the restore at the end still runs.
    ''' </summary>
    Private Sub Button512_Click(sender As Object, e As System.EventArgs)
        On Error Resume Next

        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        Button512.Enabled = False
        ' Lets the disabled button and wait cursor paint before the tree walk and import block the
        ' UI thread.
        Application.DoEvents()

        If DynDB_A IsNot Nothing Then
            Dim Nodes_2 As New List(Of String)
            Dim FoundNodeSelected_2 As Boolean
            Dim GroupRecordCount_2 As Integer
            Dim SiteRecordCount_2 As Integer
            Dim ChannelRecordCount_2 As Integer
            Dim TrunkGroupCount_2 As Integer
            Dim SystemType_2 As String = ""

            EnumerateTreeImport(TreeView1.Nodes, Nodes_2, FoundNodeSelected_2, GroupRecordCount_2, SiteRecordCount_2, ChannelRecordCount_2, TrunkGroupCount_2, SystemType_2)

            ' Counters start at zero here because EnumerateTreeImport only adds to them.
            If FoundNodeSelected_2 = False Then Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import") : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub
            If SiteRecordCount_2 > 1 Then Message(Me, "Multiple Sites Selected Per System" & vbCr & vbCr & "Select Only One Site And Try Again") : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub
            ' AndAlso keeps CInt from running on non-numeric text, but the inner And evaluates
            ' both range tests. For example, "0" or a value above MaxChannels shows the range
            ' message.
            If Not (IsNumericStr(TextBox511.Text.Trim) AndAlso (CInt(TextBox511.Text.Trim) > 0 And CInt(TextBox511.Text.Trim) <= MaxChannels)) Then Message(Me, "Starting Channel Must Be A Number Between 1 And " & MaxChannels) : TextBox511.Focus() : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub

            Dim StartChanx As Integer = CInt(TextBox511.Text.Trim)

            ' Bank is the shared value set in TextBox511_TextChanged from this same starting
            ' channel. A zero result stops the import with only the focus moved, and no message is
            ' shown here.
            Dim ChanEndx As Integer = GetEndingChannel_A_D(Bank)
            If ChanEndx = 0 Then TextBox511.Focus() : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub

            ' Capacity is ChanEndx - StartChanx + 1. With a start of 5 and an end of 50 that is 46
            ' slots, so choosing 60 channels prompts that only the first 46 will be imported.
            If ChannelRecordCount_2 > (ChanEndx - StartChanx + 1) Then
                Dim result As DialogResult = MyMessageBox.Show(fMain, ChannelRecordCount_2 & " Channels Selected" & vbCr & vbCr & " First " & (ChanEndx - StartChanx + 1) & " Will Be Imported", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.Cancel Then TextBox511.Focus() : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub 'User Chose Cancel.
            End If

            ' Bank * 100 is passed next to startingchanneltrunklist, which TextBox511_TextChanged
            ' derived as (Bank - 1) * 100 plus the channel's offset in the bank.
            DynDB_A.Import(3, Nothing, Nodes_2, StartChanx, ChanEndx, Bank, startingchanneltrunklist, (Bank * 100))
        ElseIf DynDB_B IsNot Nothing Then
            Dim Nodes_2 As New List(Of String)
            Dim FoundNodeSelected_2 As Boolean
            Dim GroupRecordCount_2 As Integer
            Dim SiteRecordCount_2 As Integer
            Dim ChannelRecordCount_2 As Integer
            Dim TrunkGroupCount_2 As Integer
            Dim SystemType_2 As String = ""

            EnumerateTreeImport(TreeView1.Nodes, Nodes_2, FoundNodeSelected_2, GroupRecordCount_2, SiteRecordCount_2, ChannelRecordCount_2, TrunkGroupCount_2, SystemType_2)
            If FoundNodeSelected_2 = False Then Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import") : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub

            ' For multi-site scanners, several sites are refused only for EDACS SCAT and LTR
            ' systems. A single-site scanner refuses more than one site for any system type.
            ' SystemType_2 holds the type of the last checked top-level node.
            Select Case ScannerSingleSiteDMA
                Case False
                    If SiteRecordCount_2 > 1 Then
                        If SystemType_2 = "EDACS SCAT" Then
                            Message(Me, "Multiple Sites Selected For a SCAT System" & vbCr & vbCr & "Select Only One Site And Try Again") : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub
                        ElseIf SystemType_2 = "LTR" Then
                            Message(Me, "Multiple Sites Selected For a LTR System" & vbCr & vbCr & "Select Only One Site And Try Again") : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub
                        End If
                    End If
                Case True
                    If SiteRecordCount_2 > 1 Then Message(Me, "Multiple Sites Selected For a Single Site Scanner" & vbCr & vbCr & "Select Only One Site And Try Again") : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub
            End Select

            ' This is a warning only: the import still goes ahead, and any filtering of TGID
            ' groups is left to DynDB_B.Import.
            If SystemType_2 = "EDACS SCAT" AndAlso GroupRecordCount_2 > 0 Then
                Message(Me, "Scanner Does Not Track TGID's" & vbCr & vbCr & "TGID Groups Will Not Be Imported")
            End If

            DynDB_B.Import(3, Nothing, Nothing, Nodes_2, "", "")
        ElseIf DynDB_C IsNot Nothing Then
            Dim Nodes_2 As New List(Of String)
            Dim FoundNodeSelected_2 As Boolean
            Dim GroupRecordCount_2 As Integer
            Dim SiteRecordCount_2 As Integer
            Dim ChannelRecordCount_2 As Integer
            Dim TrunkGroupCount_2 As Integer
            Dim SystemType_2 As String = ""

            EnumerateTreeImport(TreeView1.Nodes, Nodes_2, FoundNodeSelected_2, GroupRecordCount_2, SiteRecordCount_2, ChannelRecordCount_2, TrunkGroupCount_2, SystemType_2)
            If FoundNodeSelected_2 = False Then Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import") : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub

            Dim FavoriteList As String = ""
            Dim FavoriteList2 As String = ""

            Dim fav As FrmSelectFavoriteList_C = New FrmSelectFavoriteList_C

            Dim result As DialogResult
            ' A Cancel result aborts the import. Any other result continues, even when no list is
            ' chosen.
            result = fav.ShowDialog(Me)
            If result = DialogResult.Cancel Then fav.Close() : fav.Dispose() : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub
            ' When CheckBox1 is checked or nothing is selected, both favourite strings stay empty
            ' and the import still runs with them.
            If fav.CheckBox1.Checked = False AndAlso fav.ListBox1.SelectedItem IsNot Nothing Then
                FavoriteList = fav.ListBox1.SelectedItem.ToString

                'Take the selected favorite list from the dialog
                Dim list1 As MyList = fav.ListBox1.SelectedItem
                ' The list's Data and HiddenData replace the display text taken just above, and
                ' are passed as the two favourite arguments.
                FavoriteList = list1.Data
                FavoriteList2 = list1.HiddenData

                If FavoriteList.Trim = "" Then Message(Me, "Select Favorite List") : fav.Close() : fav.Dispose() : Button512.Enabled = True : fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow : Exit Sub
            End If

            fav.Close()
            fav.Dispose()
            ' Selection is cleared before DynDB_C.Import runs.
            TreeView1.ClearSelectedNodes()

            DynDB_C.Import(3, Nothing, Nodes_2, FavoriteList, FavoriteList2)
        End If

        ' Unchecks every node after any branch, including the case where no DynDB is loaded. Early
        ' exits skip this, so the user's checks survive a failed validation.
        EnumerateTreeViewCheckUncheck(Me.TreeView1.Nodes, False)

        Button512.Enabled = True
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Walks three levels: top nodes (systems), their children (sites or groups), and grandchildren
    ''' (channels or trunks). A child is visited only if its parent is checked. Nodes gets each Tag
    ''' in visiting order, with a parent always before its children. The counters and checked are
    ''' ByRef and only ever increased or set, so callers must start them at zero or False. Tags are
    ''' split on commas and CRLF: field 0 is the record type and field 2 is a type string. A Tag
    ''' with fewer fields makes the index throw.
    ''' </summary>
    Private Sub EnumerateTreeImport(ByVal InNodes As TreeNodeCollection, ByVal Nodes As List(Of String), ByRef checked As Boolean, ByRef groupcount As Integer, ByRef sitecount As Integer, ByRef channels As Integer, ByRef tgidcount As Integer, ByRef SystemType As String)
        For Each node As TreeNode In InNodes 'Trees
            If node.Checked = True Then
                checked = True
                Dim s1() As String = node.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                ' Overwritten for each checked top node, so only the last one's type is returned.
                SystemType = s1(2)

                Nodes.Add(node.Tag.ToString)
                For Each node2 As TreeNode In node.Nodes 'Groups
                    If node2.Checked = True Then
                        s1 = node2.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                        Select Case s1(0)
                            Case "SIF" 'Sites
                                sitecount += 1
                                ' For single-site scanners, a "MOT 800 MHz Standard" site becomes
                                ' "MOT 800 MHz Custom" when any of fields 10 to 15 holds a
                                ' character other than commas or dashes, or field 9 is "1". Dashes
                                ' are turned into commas before the empty test, so only other
                                ' characters count. For example, "1-5" becomes "1,5", which is not
                                ' empty, so the site is treated as Custom.
                                If ScannerSingleSiteDMA = True Then
                                    If s1(2) = "MOT 800 MHz Standard" Then
                                        Dim TempTrunkList As String = (s1(10).Trim & "," & s1(11).Trim & "," & s1(12).Trim & "," & s1(13).Trim & "," & s1(14).Trim & "," & s1(15).Trim).Replace("-", ",")
                                        If TempTrunkList.Replace(",", "").Trim <> "" OrElse s1(9) = "1" Then
                                            s1(2) = "MOT 800 MHz Custom"
                                        End If
                                    End If
                                    ' Rewrites the last entry in Nodes from the top node's Tag,
                                    ' with field 2 set to the site's type. At this point the
                                    ' site's own Tag has not been added yet. This runs for every
                                    ' site type, not only converted ones.
                                    Nodes(Nodes.Count - 1) = ReplaceArray(node.Tag, 2, s1(2))
                                End If
                            Case "GIN"
                                groupcount += 1
                        End Select
                        Nodes.Add(node2.Tag.ToString)
                        For Each node3 As TreeNode In node2.Nodes 'Channels
                            If node3.Checked = True Then
                                s1 = node3.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                                Select Case s1(0)
                                    ' Both "CIN" and "TFQ" records count as channels for the
                                    ' capacity check in Button512_Click, while "TIN" records are
                                    ' counted separately.
                                    Case "CIN", "TFQ" 'Channels, Frequencys
                                        channels += 1
                                    Case "TIN" 'Trunks
                                        tgidcount += 1
                                End Select
                                Nodes.Add(node3.Tag.ToString)
                            End If
                        Next
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns commas into spaces, trims, then collapses runs of two or more spaces into one. For
    ''' example, "A,,B  C" becomes "A  B  C" and then "A B C". The result holds no commas, the
    ''' delimiter these Tag strings are split on. An empty or Nothing input returns "".
    ''' </summary>
    Private Function FilterText(ByVal str1 As String) As String
        On Error Resume Next
        If str1 = vbNullString Then Return ""
        str1 = str1.Replace(",", " ").Trim
        str1 = Regex.Replace(str1, " {2,}", " ")
        Return str1
    End Function

    Private Sub TextBox511_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox511.KeyPress
        e.Handled = TextBoxNumbersOnly(e)
    End Sub

    Private Sub TextBox511_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox511.TextChanged
        ' Non-numeric or empty text leaves Bank, startingchanneltrunklist and the label unchanged.
        If IsNumericStr(TextBox511.Text.Trim) Then
            Dim MyValue As Integer = CInt(TextBox511.Text.Trim)
            ' Setting Text here raises TextChanged again inside this call, and the nested run sees
            ' the clamped value.
            If MyValue > MaxChannels Then TextBox511.Text = MaxChannels : MyValue = MaxChannels

            Bank = GetBank_A_D(MyValue)

            ' Integer division has lower precedence than *, so the parentheses keep this as
            ' (MaxChannels \ 11) * (Bank - 1).
            Dim FirstChanInBank As Integer = (MaxChannels \ 11) * (Bank - 1)
            Dim ChannelInBank As Integer = (CInt(TextBox511.Text.Trim) - FirstChanInBank)

            ' For example, with MaxChannels at 550 (50 per bank), an entry of 120 and Bank 3:
            ' FirstChanInBank is 100, ChannelInBank is 20, and startingchanneltrunklist is 200 +
            ' 20 = 220.
            startingchanneltrunklist = ((Bank - 1) * 100) + ChannelInBank

            ' Passes the zero-based position (219 in the example) and keeps the three parts. Parts
            ' 0 to 2 are shown as bank, list and item.
            BankListItem = ConvertNumbertoX_Y_Z_2(startingchanneltrunklist - 1)

            If TreeView1.Nodes.Count > 0 AndAlso TreeView1.IsSelectedNodes = True Then
                Dim node As TreeNode = TreeView1.SelectedNode
                ' The label format depends on the type field of the selected node's top-level
                ' ancestor. "CNV" shows only the bank, and every other type shows bank, list and
                ' item.
                node = GetFirstLevelNode(node)
                Dim s() As String = node.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                Select Case s(2)
                    Case "CNV"
                        Label510.Text = "Bank " & Bank
                    Case Else
                        Label510.Text = "Bank " & BankListItem(0) & " - List " & BankListItem(1) & " - Item " & BankListItem(2)
                End Select
            Else
                Label510.Text = "Bank " & Bank
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paired with Common_Enable around a long fetch. It locks the tabs, CheckBox1 and both group
    ''' boxes, clears TextBox1 and TextBox2, and sets the wait cursors. The DoEvents calls let these
    ''' changes paint before the blocking work.
    ''' </summary>
    Private Sub Common_Disable()
        Application.DoEvents()

        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor

        TabControl1.Enabled = False
        CheckBox1.Enabled = False
        GroupBox5.Enabled = False
        GroupBox6.Enabled = False

        TextBox1.Text = String.Empty
        TextBox2.Text = String.Empty

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Re-sorts the tree with TreeViewSorAlpha_SitesTop, expands and selects the first root, and
    ''' checks every node. The freshly fetched data therefore starts fully selected for
    ''' Button512_Click. It then re-enables the controls Common_Disable locked.
    ''' </summary>
    Private Sub Common_Enable()
        Application.DoEvents()

        If TreeView1.Nodes.Count > 0 Then
            TreeView1.TreeViewNodeSorter = New TreeViewSorAlpha_SitesTop
            TreeView1.Nodes(0).Expand()

            EnumerateTreeViewCheckUncheck(TreeView1.Nodes, True)
            TreeView1.SelectedNode = TreeView1.Nodes(0)
        End If

        TabControl1.Enabled = True
        CheckBox1.Enabled = True
        GroupBox5.Enabled = True
        GroupBox6.Enabled = True

        Button512.Focus()

        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow

        Application.DoEvents()
    End Sub

    Private Sub Button2001_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next

        ' Nothing happens without AuthInfo1. Under On Error Resume Next, a failed service call or
        ' conversion skips that statement and the handler carries on.
        If AuthInfo1 Is Nothing Then Exit Sub

        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor

        ' Disabled on every lookup. Only a successful zipcode lookup turns it back on and stores
        ' the county id Button2002_Click reads.
        Button2002.Enabled = False

        Dim TempData2 As String = ""
        Dim x As Integer
        If RadioButton2001.Checked = True Then
            If TextBox2001.Text.Trim <> "" Then
                Dim rr_zipcodeinfo As com.radioreference.api.ZipInfo = rr.getZipcodeInfo(TextBox2001.Text.Trim, AuthInfo1)
                If rr_zipcodeinfo IsNot Nothing Then
                    TempData2 = TempData2 & "Zipcode" & "  " & TextBox2001.Text.Trim & vbCr & vbLf
                    TempData2 = TempData2 & "Latitude" & "  " & FormatLocation(rr_zipcodeinfo.lat) & vbCr & vbLf
                    TempData2 = TempData2 & "Longitude" & "  " & FormatLocation(rr_zipcodeinfo.lon) & vbCr & vbLf
                    TempData2 = TempData2 & "City" & "  " & rr_zipcodeinfo.city & vbCr & vbLf
                    Button2002.Tag = rr_zipcodeinfo.ctid
                    Button2002.Enabled = True
                    Dim rr_stateinfo As com.radioreference.api.StateInfo = rr.getStateInfo(rr_zipcodeinfo.stid, AuthInfo1)
                    If rr_stateinfo IsNot Nothing Then
                        TempData2 = TempData2 & "State" & "  " & rr_stateinfo.stateName & vbCr & vbLf
                    End If
                End If
            End If
        ElseIf RadioButton2002.Checked = True Then
            If TextBox2001.Text.Trim <> "" Then
                ' When no radio service codes come back, the raw radioService value is shown
                ' instead. The frequency and location arrays are each printed once per element.
                Dim rr_fcccallsigndetails As com.radioreference.api.fccCallsignDetails = rr.fccGetCallsign(TextBox2001.Text.Trim, AuthInfo1)
                If rr_fcccallsigndetails IsNot Nothing Then
                    TempData2 = TempData2 & "Callsign" & "  " & TextBox2001.Text.Trim & vbCr & vbLf
                    TempData2 = TempData2 & "Grant Date" & "  " & CStr(rr_fcccallsigndetails.grantDate) & vbCr & vbLf
                    TempData2 = TempData2 & "License" & "  " & rr_fcccallsigndetails.licensee & vbCr & vbLf
                    TempData2 = TempData2 & "Status" & "  " & rr_fcccallsigndetails.status & vbCr & vbLf
                    Dim rr_fccradioservicecodes As com.radioreference.api.fccRadioServiceCode() = rr.fccGetRadioServiceCode(rr_fcccallsigndetails.radioService, AuthInfo1)
                    If rr_fccradioservicecodes IsNot Nothing Then
                        For x = 0 To (rr_fccradioservicecodes.Length - 1)
                            TempData2 = TempData2 & "Radio Service" & "  " & CStr(rr_fccradioservicecodes(x).code) & " - " & CStr(rr_fccradioservicecodes(x).description) & vbCr & vbLf
                        Next
                    Else
                        TempData2 = TempData2 & "Radio Service" & "  " & CStr(rr_fcccallsigndetails.radioService) & vbCr & vbLf
                    End If
                    TempData2 = TempData2 & "Notes" & "  " & CStr(rr_fcccallsigndetails.notes) & vbCr & vbLf
                    For x = 0 To (rr_fcccallsigndetails.frequencies.Length - 1)
                        TempData2 = TempData2 & "Frequency" & "  " & RemoveAfterChar("."c, rr_fcccallsigndetails.frequencies(x).frequency.ToString) & vbCr & vbLf
                        TempData2 = TempData2 & "Location Number" & "  " & CStr(rr_fcccallsigndetails.frequencies(x).locationNumber) & vbCr & vbLf
                        TempData2 = TempData2 & "Class" & "  " & CStr(rr_fcccallsigndetails.frequencies(x).[class]) & vbCr & vbLf
                        TempData2 = TempData2 & "Emission" & "  " & CStr(rr_fcccallsigndetails.frequencies(x).emission) & vbCr & vbLf
                        TempData2 = TempData2 & "Power" & "  " & CStr(rr_fcccallsigndetails.frequencies(x).power) & vbCr & vbLf
                        TempData2 = TempData2 & "Mobiles" & "  " & CStr(rr_fcccallsigndetails.frequencies(x).mobiles) & vbCr & vbLf
                        TempData2 = TempData2 & "Pagers" & "  " & CStr(rr_fcccallsigndetails.frequencies(x).pagers) & vbCr & vbLf
                    Next
                    For x = 0 To (rr_fcccallsigndetails.locations.Length - 1)
                        TempData2 = TempData2 & "Address" & "  " & CStr(rr_fcccallsigndetails.locations(x).address) & vbCr & vbLf
                        TempData2 = TempData2 & "City" & "  " & CStr(rr_fcccallsigndetails.locations(x).city) & vbCr & vbLf
                        TempData2 = TempData2 & "County" & "  " & CStr(rr_fcccallsigndetails.locations(x).county) & vbCr & vbLf
                        TempData2 = TempData2 & "State" & "  " & CStr(rr_fcccallsigndetails.locations(x).state) & vbCr & vbLf
                        TempData2 = TempData2 & "Location Number" & "  " & CStr(rr_fcccallsigndetails.locations(x).locationNumber) & vbCr & vbLf
                        TempData2 = TempData2 & "Tower ID" & "  " & CStr(rr_fcccallsigndetails.locations(x).towerId) & vbCr & vbLf
                        TempData2 = TempData2 & "Antenna Height" & "  " & CStr(rr_fcccallsigndetails.locations(x).antennaHeight) & vbCr & vbLf
                        TempData2 = TempData2 & "Structure Height" & "  " & CStr(rr_fcccallsigndetails.locations(x).structureHeight) & vbCr & vbLf
                        TempData2 = TempData2 & "Elevation" & "  " & CStr(rr_fcccallsigndetails.locations(x).elevation) & vbCr & vbLf
                        TempData2 = TempData2 & "Latitude" & "  " & FormatLocation(rr_fcccallsigndetails.locations(x).lat.ToString) & vbCr & vbLf
                        TempData2 = TempData2 & "Longitude" & "  " & FormatLocation(rr_fcccallsigndetails.locations(x).lon.ToString) & vbCr & vbLf
                        TempData2 = TempData2 & "Type" & "  " & CStr(rr_fcccallsigndetails.locations(x).type) & vbCr & vbLf
                    Next
                End If
            End If
        ElseIf RadioButton2003.Checked = True Then
            ' "Nautical Miles" must be replaced before "Miles". Otherwise "Nautical Miles" would
            ' become "Nautical m" instead of "n".
            Dim Choice2 As String = ComboBox2001.Text.Replace("Nautical Miles", "n").Replace("Miles", "m").Replace("Kilometers", "k")
            ' CDec on the latitude, longitude and range boxes throws on text it cannot parse. The
            ' error is skipped and the results loop is not reached.
            Dim rr_proxcallsignresults As com.radioreference.api.proxCallsignResult() = rr.fccGetProxCallsigns(CDec(TextBox2002.Text.Trim), CDec(TextBox2003.Text.Trim), CDec(TextBox2004.Text.Trim), Choice2, AuthInfo1)
            If rr_proxcallsignresults IsNot Nothing Then
                For x = 0 To (rr_proxcallsignresults.Length - 1)
                    TempData2 = TempData2 & "Callsign" & "  " & CStr(rr_proxcallsignresults(x).callsign) & vbCr & vbLf
                    TempData2 = TempData2 & "Licensee" & "  " & CStr(rr_proxcallsignresults(x).licensee) & vbCr & vbLf
                    TempData2 = TempData2 & "Distance" & "  " & CStr(rr_proxcallsignresults(x).distance) & vbCr & vbLf
                    TempData2 = TempData2 & "Latitude" & "  " & FormatLocation(rr_proxcallsignresults(x).lat.ToString) & vbCr & vbLf
                    TempData2 = TempData2 & "Longitude" & "  " & FormatLocation(rr_proxcallsignresults(x).lon.ToString) & vbCr & vbLf
                    TempData2 = TempData2 & "" & vbCr & vbLf
                Next
            End If
        End If

        ' Inserts at position 0, so the newest result sits on top, followed by a dashed separator
        ' and a blank line. A lookup that found nothing still adds a separator.
        TextBox101.Text = TextBox101.Text.Insert(0, TempData2 & "------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCr & vbLf & vbCr & vbLf)

        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub

    Private Sub Button2002_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An empty Tag means no successful zipcode lookup has stored a county id, so nothing is
        ' opened. The URL prefix comes from PSS.a17, with "ctid=" and the id appended.
        If CStr(Button2002.Tag) <> "" Then
            WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "ctid=" & CStr(Button2002.Tag))
        End If
    End Sub

    ''' <summary>
    ''' Enables only the inputs the chosen lookup uses. Zipcode and callsign use TextBox2001, whose
    ''' label changes to match. Proximity uses TextBox2002 to TextBox2004 and the units combo.
    ''' Choosing zipcode re-enables Button2002, which then opens whatever id the Tag still holds.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If RadioButton2001.Checked = True Then
            Button2002.Enabled = True
            Label2001.Text = "Zip Code"
            Label2001.Enabled = True
            TextBox2001.Enabled = True
            Label2002.Enabled = False
            Label2003.Enabled = False
            Label2004.Enabled = False
            Label2005.Enabled = False
            TextBox2002.Enabled = False
            TextBox2003.Enabled = False
            TextBox2004.Enabled = False
            ComboBox2001.Enabled = False
        ElseIf RadioButton2002.Checked = True Then
            Button2002.Enabled = False
            Label2001.Text = "Callsign"
            Label2001.Enabled = True
            TextBox2001.Enabled = True
            Label2002.Enabled = False
            Label2003.Enabled = False
            Label2004.Enabled = False
            Label2005.Enabled = False
            TextBox2002.Enabled = False
            TextBox2003.Enabled = False
            TextBox2004.Enabled = False
            ComboBox2001.Enabled = False
        ElseIf RadioButton2003.Checked = True Then
            Button2002.Enabled = False
            Label2001.Text = ""
            Label2001.Enabled = False
            TextBox2001.Enabled = False
            Label2002.Enabled = True
            Label2003.Enabled = True
            Label2004.Enabled = True
            Label2005.Enabled = True
            TextBox2002.Enabled = True
            TextBox2003.Enabled = True
            TextBox2004.Enabled = True
            ComboBox2001.Enabled = True
        End If
    End Sub

    Private Sub TextBox2002_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = TextBoxNumbersAndDashPeriodPlusOnly(e)
    End Sub

    Private Sub TextBox2004_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = TextBoxNumbersAndPeriodOnly(e)
    End Sub

    ''' <summary>
    ''' The label text doubles as data. Button6001_Click strips " =" for its error message, and
    ''' Button6002_Click turns "sid =" into "sid=" as the query key.
    ''' </summary>
    Private Sub RadioButton6001_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6001.CheckedChanged
        If RadioButton6001.Checked = True Then
            Label6001.Text = "aid ="
        ElseIf RadioButton6002.Checked = True Then
            Label6001.Text = "sid ="
        End If
    End Sub

    Private Sub Button6001_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6001.Click
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If TextBox6001.Text.Trim = "" Then TextBox6001.Focus() : Message(Me, Label6001.Text.Replace(" =", "") & " Must Contain A Value") : Exit Sub

        ' An aid value goes into Button131.Tag and is handled by calling Button132_Click directly.
        ' A sid value is fetched with RetriveDataTrunking, wrapped in Common_Disable and
        ' Common_Enable so the controls are locked during the fetch and the new tree comes back
        ' fully checked.
        If RadioButton6001.Checked = True Then
            Button131.Tag = TextBox6001.Text.Trim
            Button132_Click(Nothing, Nothing)
        ElseIf RadioButton6002.Checked = True Then
            Common_Disable()

            RetriveDataTrunking(TextBox6001.Text.Trim, 3)

            Common_Enable()
        End If
    End Sub

    Private Sub Button6002_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6002.Click
        ' The empty test uses the untrimmed text while the URL appends the trimmed text.
        If TextBox6001.Text = "" Then Button6001.Focus() : Message(Me, Label6001.Text.Replace(" =", "") & " Must Contain A Value") : Exit Sub

        WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & Label6001.Text.Replace(" =", "=") & TextBox6001.Text.Trim)
    End Sub

    Private Sub TextBox6001_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6001.KeyPress
        e.Handled = TextBoxNumbersOnly(e)
    End Sub

    ''' <summary>
    ''' Each comma-separated entry is parsed with CDbl and counted in one band bin. Values outside
    ''' every range are ignored. The 851.0125 to 865.98 range is split: entries whose CStr has
    ''' exactly 8 characters, such as 851.0125, count as UHF 1, and shorter ones, such as 851.5,
    ''' count as Mixed 1. The first branch whose count is at least every other count wins, so ties
    ''' go to the earlier band. For example, "155.1,460.2,460.3" gives a VHF low count of 1 and a
    ''' VHF high count of 2, so "2" is returned.
    ''' </summary>
    Private Function AnalyseFreqs(ByVal freqs As String) As String
        On Error Resume Next

        Dim a() As String = freqs.Split(","c)
        Dim temp As Double
        Dim x As Integer
        Dim vhf_low_count As Integer
        Dim vhf_high_count As Integer
        Dim uhf_1_count As Integer
        Dim uhf_2_count As Integer
        Dim m1 As Integer
        For x = 0 To (a.Length - 1)
            temp = CDbl(a(x))
            If temp >= 25 AndAlso temp <= 319.9999 Then
                vhf_low_count += 1
            ElseIf temp >= 320 AndAlso temp <= 512 Then
                vhf_high_count += 1
            ElseIf temp >= 764 AndAlso temp <= 893.9999 Then
                If temp >= 851.0125 AndAlso temp <= 865.98 Then
                    If CStr(temp).Length = 8 Then uhf_1_count += 1 Else m1 += 1
                Else
                    uhf_1_count += 1
                End If
            ElseIf temp >= 894 AndAlso temp <= 956 Then
                uhf_2_count += 1
            End If
        Next
        ' "0" is returned when nothing fell in any band, including for an empty or non-numeric
        ' list.
        If vhf_low_count = 0 AndAlso vhf_high_count = 0 AndAlso uhf_1_count = 0 AndAlso m1 = 0 AndAlso uhf_2_count = 0 Then
            Return "0" 'No Frequencys Found
        ElseIf vhf_low_count >= vhf_high_count AndAlso vhf_low_count >= uhf_1_count AndAlso vhf_low_count >= m1 AndAlso Not vhf_low_count < uhf_2_count Then
            Return "1" 'VHF Low
        ElseIf vhf_high_count >= vhf_low_count AndAlso vhf_high_count >= uhf_1_count AndAlso vhf_high_count >= m1 AndAlso Not vhf_high_count < uhf_2_count Then
            Return "2" 'VHF High
        ElseIf uhf_1_count >= vhf_low_count AndAlso uhf_1_count >= vhf_high_count AndAlso uhf_1_count >= m1 AndAlso Not uhf_1_count < uhf_2_count Then
            Return "3" 'UHF 1
        ElseIf m1 >= vhf_low_count AndAlso m1 >= vhf_high_count AndAlso m1 >= uhf_1_count AndAlso Not m1 < uhf_2_count Then
            Return "4" 'Mixed 1
        ElseIf uhf_2_count >= vhf_low_count AndAlso uhf_2_count >= vhf_high_count AndAlso uhf_2_count >= uhf_1_count AndAlso Not uhf_2_count < m1 Then
            Return "5" 'UHF 2
        Else
            Return "0"
        End If
    End Function
End Class
