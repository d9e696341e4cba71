' Handles the import and lookup actions of the import form. The import button walks the checked
' nodes of TreeView1, turns each checked node's comma-separated tag into a flat list of records,
' and passes that list to whichever of the four dynamic databases (A to D) is set. It first checks
' the selection, the site count and the starting channel. The starting-channel box keeps Bank,
' startingchanneltrunklist and BankListItem up to date, and the A and D imports read those values
' later. The lookup button queries the RadioReference web service by zip code, callsign or
' proximity and adds the results to the top of a log box. It also stores a browse path that the
' second button opens. Option Compare Text makes the = comparisons and Select Case tests on record
' types and system names case-insensitive, but not the StartsWith searches.
Option Compare Text

Imports System.Text

Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

    ''' <summary>
    ''' Only the first non-Nothing database in the order A, B, C, D is used. Every early exit turns
    ''' the button back on and resets both cursors, so the form is never left locked.
    ''' </summary>
    Private Sub Button512_Click(sender As Object, e As EventArgs) Handles Button512.Click

        ' With On Error Resume Next, an exception in any statement just moves on to the next one,
        ' so the final re-enable and cursor reset still run after a failure.
        On Error Resume Next

        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        Button512.Enabled = False
        ' Lets the disabled button and the wait cursor paint before the tree walk and the import
        ' block the UI thread.
        Application.DoEvents()

        ' These counters start at False and zero and are only raised ByRef inside
        ' EnumerateTreeImport, which never resets them.
        Dim checked As Boolean
        Dim groupcount As Integer
        Dim sitecount As Integer
        Dim channelcount As Integer
        Dim tgidcount As Integer

        Dim nodes As New List(Of String)
        Dim systemtype As String

        If DynDB_A IsNot Nothing Then

            ' Fills nodes with tag records in tree order: each system, then its included sites and
            ' groups, each followed by its included channels and TGIDs.
            EnumerateTreeImport(TreeView1.Nodes, nodes, checked, groupcount, sitecount, channelcount, tgidcount, systemtype)

            If checked = False Then
                Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import", False)
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' sitecount is a total over every checked system, so two systems with one site each
            ' also stop here.
            If sitecount > 1 Then
                Message(Me, "Multiple Sites Selected Per System" & vbCr & vbCr & "Select Only One Site And Try Again", False)
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' AndAlso keeps CInt from running on non-numeric text. The inner And evaluates both
            ' range tests. Valid values run from 1 to MaxChannels inclusive.
            If (IsNumericStr(TextBox511.Text.Trim) AndAlso (CInt(TextBox511.Text.Trim) > 0 And CInt(TextBox511.Text.Trim) <= MaxChannels)) = False Then
                Message(Me, "Starting Channel Must Be A Number Between 1 And " & CStr(MaxChannels), False)
                TextBox511.Focus()
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            Dim startingchannel As Integer
            startingchannel = CInt(TextBox511.Text.Trim)

            Dim lastchannel As Integer
            ' Bank was set by TextBox511_TextChanged from this same starting channel. A result of
            ' zero ends the click here, with no message from this method.
            lastchannel = GetEndingChannel_A_D(Bank)

            If lastchannel = 0 Then
                TextBox511.Focus()
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' The free slots equal lastchannel - startingchannel + 1. For example, start 95 and
            ' last 100 give 6 slots, so 10 selected channels trigger the warning "First 6 Will Be
            ' Imported", and OK continues.
            If channelcount > (lastchannel - startingchannel + 1) Then
                Dim result As DialogResult = MyMessageBox.Show(Me, CStr(channelcount) & " Channels Selected" & vbCr & vbCr & _
                                                               " First " & CStr(lastchannel - startingchannel + 1) & " Will Be Imported", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.Cancel Then
                    TextBox511.Focus()
                    Button512.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            ' Besides the start and end channels, this passes the bank, the trunk-list position
            ' worked out in TextBox11_TextChanged's sibling handler TextBox511_TextChanged, and
            ' Bank * 100 (bank 3 gives 300).
            DynDB_A.Import(3, Nothing, nodes, startingchannel, lastchannel, Bank, startingchanneltrunklist, Bank * 100)

        ElseIf DynDB_B IsNot Nothing Then

            ' s receives field 2 of the last checked top-level node's tag. It is the system type
            ' tested below.
            Dim s As String = String.Empty
            EnumerateTreeImport(TreeView1.Nodes, nodes, checked, groupcount, sitecount, channelcount, tgidcount, s)

            If checked = False Then
                Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import", False)
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' For a multi-site scanner, only EDACS SCAT and LTR systems are limited to one site,
            ' and other types pass with several. A single-site scanner rejects any selection with
            ' more than one site.
            Select Case ScannerSingleSiteDMA
                Case False
                    If sitecount > 1 Then
                        If s = "EDACS SCAT" Then
                            Message(Me, "Multiple Sites Selected For a SCAT System" & vbCr & vbCr & "Select Only One Site And Try Again", False)
                            Button512.Enabled = True
                            fMain.Cursor = Cursors.Arrow
                            Cursor = Cursors.Arrow
                            Exit Sub
                        ElseIf s = "LTR" Then
                            Message(Me, "Multiple Sites Selected For a LTR System" & vbCr & vbCr & "Select Only One Site And Try Again", False)
                            Button512.Enabled = True
                            fMain.Cursor = Cursors.Arrow
                            Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                    End If
                Case True
                    If sitecount > 1 Then
                        Message(Me, "Multiple Sites Selected For a Single Site Scanner" & vbCr & vbCr & "Select Only One Site And Try Again", False)
                        Button512.Enabled = True
                        fMain.Cursor = Cursors.Arrow
                        Cursor = Cursors.Arrow
                        Exit Sub
                    End If
            End Select

            ' This is a warning only and the import still runs. groupcount counts the included GIN
            ' records at the second level.
            If s = "EDACS SCAT" AndAlso groupcount > 0 Then
                Message(Me, "Scanner Does Not Track TGID's" & vbCr & vbCr & "TGID Groups Will Not Be Imported", False)
            End If

            DynDB_B.Import(3, Nothing, Nothing, nodes, String.Empty, String.Empty)

        ElseIf DynDB_C IsNot Nothing Then

            Dim s As String = String.Empty
            EnumerateTreeImport(TreeView1.Nodes, nodes, checked, groupcount, sitecount, channelcount, tgidcount, s)

            If checked = False Then
                Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import", False)
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            Dim slist As String = String.Empty
            Dim names As String = String.Empty

            ' The favorite-list dialog decides which list the C import targets. Cancel ends the
            ' click after the dialog is closed and disposed.
            Dim fCount As New FrmSelectFavoriteList_C
            Dim result As DialogResult = fCount.ShowDialog(Me)

            If result = DialogResult.Cancel Then
                fCount.Close()
                fCount.Dispose()
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' If CheckBox1 on the dialog is ticked, or nothing is selected, slist and names stay
            ' empty and the import runs with empty strings.
            If fCount.CheckBox1.Checked = False AndAlso fCount.ListBox1.SelectedItem IsNot Nothing Then

                slist = fCount.ListBox1.SelectedItem.ToString

                ' The Data and HiddenData of the chosen MyList item become the list and names
                ' arguments of Import. They replace the display text just read.
                Dim li As MyList = DirectCast(fCount.ListBox1.SelectedItem, MyList)
                slist = li.Data
                names = li.HiddenData

                ' A selected list whose Data is blank is refused instead of being imported with no
                ' target.
                If slist.Trim = String.Empty Then
                    Message(Me, "Select Favorite List", False)
                    fCount.Close()
                    fCount.Dispose()
                    Button512.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            fCount.Close()
            fCount.Dispose()
            TreeView1.ClearSelectedNodes()

            DynDB_C.Import(3, Nothing, nodes, slist, names, 0)

        ElseIf DynDB_D IsNot Nothing Then

            ' Passing the String.Empty literal to a ByRef parameter makes VB pass a temporary, so
            ' the system type found by the walk is thrown away.
            EnumerateTreeImport(TreeView1.Nodes, nodes, checked, groupcount, sitecount, channelcount, tgidcount, String.Empty)

            If checked = False Then
                Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import", False)
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' These are the same range and free-slot checks as the A branch, with no site limit.
            ' Only the starting channel reaches Import, and lastchannel serves only for the
            ' warning.
            If (IsNumericStr(TextBox511.Text.Trim) AndAlso (CInt(TextBox511.Text.Trim) > 0 And CInt(TextBox511.Text.Trim) <= MaxChannels)) = False Then
                Message(Me, "Starting Channel Must Be A Number Between 1 And " & CStr(MaxChannels), False)
                TextBox511.Focus()
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            Dim startingchannel As Integer
            startingchannel = CInt(TextBox511.Text.Trim)

            Dim lastchannel As Integer
            lastchannel = GetEndingChannel_A_D(Bank)

            If lastchannel = 0 Then
                TextBox511.Focus()
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Cursor = Cursors.Arrow
                Exit Sub
            End If

            If channelcount > (lastchannel - startingchannel + 1) Then
                Dim result As DialogResult = MyMessageBox.Show(Me, CStr(channelcount) & " Channels Selected" & vbCr & vbCr & _
                                                               " First " & CStr(lastchannel - startingchannel + 1) & " Will Be Imported", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If result = DialogResult.Cancel Then
                    TextBox511.Focus()
                    Button512.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            DynDB_D.Import(3, Nothing, nodes, startingchannel)

        End If

        ' Every path that did not exit early reaches this call, including when none of the four
        ' databases is set.
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, 0, False, False, False)

        Button512.Enabled = True
        BringToFront()
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Walks three levels of the tree: systems at the top, sites or groups under them, and channel,
    ''' frequency or TGID records at the third level. Each tag is split on commas and CRLF, and
    ''' field 0 holds the record type. Results go into the caller's list and the ByRef counters,
    ''' which only ever increase, so callers must pass them at zero.
    ''' </summary>
    Private Sub EnumerateTreeImport(ByVal InNodes As TreeNodeCollection, ByVal Nodes As List(Of String), ByRef checked As Boolean, ByRef groupcount As Integer, ByRef sitecount As Integer, ByRef channels As Integer, ByRef tgidcount As Integer, ByRef SystemType As String)

        Dim data() As String

        For Each n As TreeNode In InNodes

            If n.Checked = True Then

                ' The builder is fresh for each checked system. It collects ",GS" plus the last
                ' field of each included second-level node for the CNV record patched after the
                ' loop.
                Dim sb As New StringBuilder

                checked = True

                ' The tag needs at least three fields. An exception here ends the whole walk, and
                ' the caller's On Error Resume Next then goes on after the call with whatever was
                ' already gathered.
                data = n.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                SystemType = data(2)

                ' The system record is added before its children, so each parent entry comes
                ' before the records of its own children.
                Nodes.Add(n.Tag.ToString)

                For Each n1 As TreeNode In n.Nodes

                    If n1.Checked = True Then
                        ' When CheckBox514 is ticked, sites and groups with no child nodes are
                        ' skipped entirely, including their GS suffix and their count.
                        If CheckBox514.Checked = False OrElse (CheckBox514.Checked = True AndAlso n1.Nodes.Count > 0) Then

                            data = n1.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                            ' The suffix uses the last field of the tag. A tag ending in ",7" adds
                            ' ",GS7".
                            sb.Append(",GS" & data(data.Length - 1))

                            Select Case data(0)
                                Case "SIF"
                                    sitecount = sitecount + 1

                                    If ScannerSingleSiteDMA = True Then

                                        ' A MOT 800 MHz Standard site counts as Custom if any of
                                        ' fields 10 to 15 holds text once hyphens and commas are
                                        ' removed, or if field 9 is "1". With six blank fields and
                                        ' field 9 "0", s is ",,,,," and the type stays Standard.
                                        If data(2) = "MOT 800 MHz Standard" Then
                                            Dim s As String = (data(10).Trim & "," & data(11).Trim & "," & data(12).Trim & "," & data(13).Trim & "," & data(14).Trim & "," & data(15).Trim).Replace("-", ",")
                                            If s.Replace(",", String.Empty).Trim <> String.Empty OrElse data(9) = "1" Then
                                                data(2) = "MOT 800 MHz Custom"
                                            End If
                                        End If

                                        ' Field 2 of the system's own tag is replaced with the
                                        ' site's type, possibly adjusted, and this changes the
                                        ' tree node itself. The last list entry starting with
                                        ' "SCAT," then gets the new tag.
                                        Dim s1 As Integer = Nodes.FindLastIndex(Function(p) p.StartsWith("SCAT,"))
                                        n.Tag = ReplaceArray(CStr(n.Tag), 2, data(2))
                                        If s1 > -1 Then Nodes.Item(s1) = n.Tag.ToString
                                    End If

                                Case "GIN"
                                    groupcount = groupcount + 1
                            End Select

                            ' The site or group record is added unchanged, because only the split
                            ' copy in data was adjusted.
                            Nodes.Add(n1.Tag.ToString)

                            For Each n2 As TreeNode In n1.Nodes
                                If n2.Checked = True Then

                                    Dim s As String = n2.Tag.ToString
                                    data = s.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                                    ' ComboBox512 controls the flag field of CIN records (field
                                    ' 14) and TIN records (field 8). Index 0 drops records flagged
                                    ' "2" and sets the rest to "0". Index 1 sets all to "0". Index
                                    ' 2 turns "2" into "1" and everything else into "0". With any
                                    ' other index, CIN and TIN records are neither counted nor
                                    ' added.
                                    Select Case data(0)
                                        Case "CIN"
                                            If ComboBox512.SelectedIndex = 0 Then
                                                If data(14) = "2" Then

                                                    ' Continue For applies to the innermost loop, so
                                                    ' only this channel is skipped and the walk goes on
                                                    ' with the next n2.
                                                    Continue For
                                                Else
                                                    s = ReplaceArray(s, 14, "0")

                                                    channels = channels + 1
                                                    Nodes.Add(s)

                                                End If
                                            ElseIf ComboBox512.SelectedIndex = 1 Then
                                                s = ReplaceArray(s, 14, "0")

                                                channels = channels + 1
                                                Nodes.Add(s)
                                            ElseIf ComboBox512.SelectedIndex = 2 Then
                                                If data(14) = "2" Then
                                                    s = ReplaceArray(s, 14, "1")
                                                Else
                                                    s = ReplaceArray(s, 14, "0")
                                                End If

                                                channels = channels + 1
                                                Nodes.Add(s)
                                            End If

                                        ' TFQ records are always counted as channels and added
                                        ' unchanged, whatever ComboBox512 shows.
                                        Case "TFQ"
                                            channels = channels + 1
                                            Nodes.Add(s)

                                        Case "TIN"
                                            If ComboBox512.SelectedIndex = 0 Then
                                                If data(8) = "2" Then

                                                    Continue For
                                                Else
                                                    s = ReplaceArray(s, 8, "0")

                                                    tgidcount = tgidcount + 1
                                                    Nodes.Add(s)

                                                End If
                                            ElseIf ComboBox512.SelectedIndex = 1 Then
                                                s = ReplaceArray(s, 8, "0")

                                                tgidcount = tgidcount + 1
                                                Nodes.Add(s)
                                            ElseIf ComboBox512.SelectedIndex = 2 Then
                                                If data(8) = "2" Then
                                                    s = ReplaceArray(s, 8, "1")
                                                Else
                                                    s = ReplaceArray(s, 8, "0")
                                                End If

                                                tgidcount = tgidcount + 1
                                                Nodes.Add(s)
                                            End If

                                    End Select
                                End If
                            Next n2

                        End If
                    End If

                Next n1

                ' The search covers the whole list built so far, not just this system's entries.
                ' The GS suffixes land on the last CNV record found, or are discarded if there is
                ' none.
                Dim ss As Integer = Nodes.FindLastIndex(Function(p) p.StartsWith("CNV,"))
                If ss > -1 Then Nodes.Item(ss) = Nodes.Item(ss) & sb.ToString

            End If

        Next n

        Test.d("channels=" & channels)
        Test.d("tgidcount=" & tgidcount)

    End Sub

    Private Sub TextBox511_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox511.KeyPress

        ' Whatever TextBoxNumbersOnly returns becomes Handled, and True stops the key from
        ' reaching the box.
        e.Handled = TextBoxNumbersOnly(e)

    End Sub

    ''' <summary>
    ''' Runs on every edit. Empty or non-numeric text leaves Bank and the trunk-list values
    ''' unchanged. Writing the clamped value back raises this handler again with that value.
    ''' </summary>
    Private Sub TextBox511_TextChanged(sender As Object, e As EventArgs) Handles TextBox511.TextChanged

        If IsNumericStr(TextBox511.Text.Trim) Then
            Dim channel As Integer = CInt(TextBox511.Text.Trim)

            If channel > MaxChannels Then
                TextBox511.Text = CStr(MaxChannels)
                channel = MaxChannels
            End If

            ' mychan is the channel's position inside its bank, with each bank holding MaxChannels
            ' \ 11 channels (integer division). If MaxChannels were 1100 and GetBank_A_D returned
            ' 3 for channel 250, mychan would be 50 and startingchanneltrunklist 250.
            Bank = GetBank_A_D(channel)

            Dim mychan As Integer
            mychan = CInt(TextBox511.Text.Trim) - (MaxChannels \ 11) * (Bank - 1)

            startingchanneltrunklist = ((Bank - 1) * 100) + mychan
            ' The position passed in is zero-based. Elements 0, 1 and 2 of the result are shown
            ' below as bank, list and item.
            BankListItem = ConvertNumbertoX_Y_Z_2(startingchanneltrunklist - 1)

            If TreeView1.Nodes.Count > 0 AndAlso TreeView1.IsSelectedNodes = True Then
                ' The label follows the top-level system of the selected node. Conventional
                ' systems, and radio types outside the trunk-tracker list, show only the bank.
                If GetFirstLevelNode(TreeView1.SelectedNode).Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2) = "CNV" Then
                    Label510.Text = "Bank " & CStr(Bank)
                Else
                    Select Case _RadioType
                        Case RadioType.Uniden_TrunkTrackers, RadioType.Uniden_Motorola_TrunkTrackers, _
                            RadioType.Uniden_EDACS_TrunkTrackers, RadioType.Uniden_LTR_TrunkTrackers, RadioType.Uniden_MPT_TrunkTrackers, _
                            RadioType.Uniden_EDACS_TrunkTracker_Ver4, RadioType.Uniden_LTR_TrunkTracker_Ver4
                            Label510.Text = "Bank " & CStr(BankListItem(0)) & " - List " & CStr(BankListItem(1)) & " - Item " & CStr(BankListItem(2))
                        Case Else
                            Label510.Text = "Bank " & CStr(Bank)
                    End Select
                End If
            Else
                Label510.Text = "Bank " & CStr(Bank)
            End If

        End If

    End Sub

    ''' <summary>
    ''' The DoEvents calls before and after let the wait cursor and the disabled controls paint.
    ''' TextBox1 and TextBox2 are cleared for the next load. Common_Enable reverses this.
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

    Private Sub Common_Enable()

        Application.DoEvents()

        If TreeView1.Nodes.Count > 0 Then

            ' Assigning a node sorter makes the TreeView sort its nodes at once. This only happens
            ' when the tree has nodes, as do the expand and select steps.
            TreeView1.TreeViewNodeSorter = New TreeViewSortAlpha_SitesTop()

            TreeView1.Nodes(0).Expand()

            EnumerateTreeViewCheckUncheck(TreeView1.Nodes, 0, True, False, False)

            ' Selecting the first node raises the tree's selection events, so handlers that read
            ' the selected node see this one.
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

    ''' <summary>
    ''' Button2002 is turned off and its Tag cleared first. Only a successful zip or callsign lookup
    ''' sets them again, and a proximity search always leaves them cleared.
    ''' </summary>
    Private Sub Button2001_Click(sender As Object, e As EventArgs) Handles Button2001.Click

        ' If a service call or conversion fails, execution moves on and s keeps whatever was built
        ' so far. The separator is still prepended to the log.
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor

        Button2002.Enabled = False
        Button2002.Tag = Nothing

        Dim s As String = String.Empty

        If RadioButton2001.Checked Then
            If TextBox2001Zip.Text.Trim <> String.Empty Then

                Dim zipinfo As com.radioreference.api.ZipInfo
                ' CInt turns the zip into a number, so leading zeros are lost: "02134" is sent as
                ' 2134.
                zipinfo = rr.getZipcodeInfo(CInt(TextBox2001Zip.Text.Trim), AuthInfo1)

                If zipinfo IsNot Nothing Then

                    s += "Zip Code: " & TextBox2001Zip.Text.Trim & vbCrLf

                    Dim latitude As String
                    latitude = FormatLocation(zipinfo.lat)

                    s += "Latitude: " & latitude & vbCrLf
                    ' The latitude and longitude boxes are also the inputs of the proximity
                    ' search, so a zip lookup sets the centre for a later proximity query.
                    TextBox2002.Text = latitude

                    Dim longitude As String
                    longitude = FormatLocation(zipinfo.lon)

                    s += "Longitude: " & longitude & vbCrLf
                    TextBox2003.Text = longitude

                    s += "City: " & zipinfo.city & vbCrLf

                    Button2002.Enabled = True
                    ' Button2002_Click adds this path to the database base address to open the
                    ' county page.
                    Button2002.Tag = "browse/ctid/" & CStr(zipinfo.ctid)

                    Dim stateinfo As com.radioreference.api.StateInfo
                    stateinfo = rr.getStateInfo(zipinfo.stid, AuthInfo1)

                    If stateinfo IsNot Nothing Then
                        s += "State: " & CStr(stateinfo.stateName) & vbCrLf
                    End If

                End If
            End If

        ElseIf RadioButton2002.Checked Then
            If TextBox2001Call.Text.Trim <> String.Empty Then

                Dim fccinfo As com.radioreference.api.fccCallsignDetails
                fccinfo = rr.fccGetCallsign(TextBox2001Call.Text.Trim, AuthInfo1)

                If fccinfo IsNot Nothing Then

                    s += "Callsign: " & TextBox2001Call.Text.Trim & vbCrLf
                    s += "Grant Date: " & CStr(fccinfo.grantDate) & vbCrLf
                    s += "License: " & CStr(fccinfo.licensee) & vbCrLf
                    s += "Status: " & CStr(fccinfo.status) & vbCrLf

                    Dim fccservice() As com.radioreference.api.fccRadioServiceCode
                    ' If no service description comes back, the raw radio service code is shown
                    ' instead.
                    fccservice = rr.fccGetRadioServiceCode(fccinfo.radioService, AuthInfo1)

                    Dim i As Integer

                    If fccservice IsNot Nothing Then
                        For i = 0 To fccservice.Length - 1
                            s += "Radio Service: " & fccservice(i).code & " - " & fccservice(i).description & vbCrLf
                        Next i
                    Else
                        s += "Radio Service: " & CStr(fccinfo.radioService) & vbCrLf
                    End If

                    s += "Notes: " & CStr(fccinfo.notes) & vbCrLf

                    For i = 0 To fccinfo.frequencies.Length - 1
                        s += vbCrLf
                        s += "Frequency: " & RemoveAfterChar("."c, fccinfo.frequencies(i).frequency.ToString) & vbCrLf
                        s += "Location Number: " & CStr(fccinfo.frequencies(i).locationNumber) & vbCrLf
                        s += "Class: " & CStr(fccinfo.frequencies(i).[class]) & vbCrLf
                        s += "Emission: " & CStr(fccinfo.frequencies(i).emission) & vbCrLf
                        s += "Power: " & CStr(fccinfo.frequencies(i).power) & vbCrLf
                        s += "Mobiles: " & CStr(fccinfo.frequencies(i).mobiles) & vbCrLf
                        s += "Pagers: " & CStr(fccinfo.frequencies(i).pagers) & vbCrLf
                    Next i

                    For i = 0 To fccinfo.locations.Length - 1
                        s += vbCrLf

                        s += "Address: " & fccinfo.locations(i).address & vbCrLf
                        s += "City: " & fccinfo.locations(i).city & vbCrLf
                        s += "County: " & fccinfo.locations(i).county & vbCrLf
                        s += "State: " & fccinfo.locations(i).state & vbCrLf
                        s += "Location Number: " & CStr(fccinfo.locations(i).locationNumber) & vbCrLf
                        s += "Tower ID: " & fccinfo.locations(i).towerId & vbCrLf
                        s += "Antenna Height: " & CStr(fccinfo.locations(i).antennaHeight) & vbCrLf
                        s += "Structure Height: " & CStr(fccinfo.locations(i).structureHeight) & vbCrLf
                        s += "Elevation: " & CStr(fccinfo.locations(i).elevation) & vbCrLf


                        Dim latitude As String
                        latitude = FormatLocation(fccinfo.locations(i).lat.ToString)
                        s += "Latitude: " & latitude & vbCrLf

                        Dim longitude As String
                        longitude = FormatLocation(fccinfo.locations(i).lon.ToString)
                        s += "Longitude: " & longitude & vbCrLf

                        s += "Type: " & fccinfo.locations(i).type & vbCrLf

                    Next i

                    Button2002.Enabled = True
                    Button2002.Tag = "fcc/callsign/" & fccinfo.callsign

                End If
            End If

        ElseIf RadioButton2003.Checked Then

            Dim units As String
            ' "Nautical Miles" must be replaced first. Otherwise the "Miles" replacement would
            ' leave "Nautical m" and never produce "n".
            units = ComboBox2001.Text.Replace("Nautical Miles", "n").Replace("Miles", "m").Replace("Kilometers", "k")

            Dim proxinfos As com.radioreference.api.proxCallsignResult()
            ' The three boxes hold latitude, longitude and range. Text that CDec cannot convert
            ' raises an error that is skipped, so proxinfos stays Nothing and only the separator
            ' is logged.
            proxinfos = rr.fccGetProxCallsigns(CDec(TextBox2002.Text.Trim), CDec(TextBox2003.Text.Trim), CDec(TextBox2004.Text.Trim), units, AuthInfo1)

            If proxinfos IsNot Nothing Then

                Dim i As Integer

                For i = 0 To proxinfos.Length - 1
                    s += vbCrLf

                    s += "Callsign: " & proxinfos(i).callsign & vbCrLf
                    s += "Licensee: " & proxinfos(i).licensee & vbCrLf
                    s += "Distance: " & CStr(proxinfos(i).distance) & vbCrLf

                    Dim latitude As String
                    latitude = FormatLocation(proxinfos(i).lat.ToString)
                    s += "Latitude: " & latitude & vbCrLf

                    Dim longitude As String
                    longitude = FormatLocation(proxinfos(i).lon.ToString)
                    s += "Longitude: " & longitude & vbCrLf

                Next i

            End If

        End If

        ' Inserting at index 0 puts the newest results, followed by a dashed separator, above the
        ' earlier ones.
        TextBox101.Text = TextBox101.Text.Insert(0, s & "------------------------------------------------------------------------------------------------------------------------------------------------------------" & vbCrLf)

        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow

    End Sub

    Private Sub Button2002_Click(sender As Object, e As EventArgs) Handles Button2002.Click

        ' Nothing opens until a lookup has stored a path, because the Tag is cleared at the start
        ' of every lookup.
        If Button2002.Tag Is Nothing OrElse String.IsNullOrEmpty(Button2002.Tag.ToString) Then Exit Sub

        Dim url As String = "https://www.radioreference.com/db/" & Button2002.Tag.ToString

        WebPage(url)

    End Sub

End Class
