' Shows the detail fields for the node picked in the import tree and imports the checked nodes
' into one of two radio databases. Each tree node holds a comma-separated Tag string whose first
' three characters give the record kind. The AfterSelect helpers copy those fields into text boxes
' and hide the controls a kind does not use, picking one of two panel sets by which group box is
' visible. Button512 gathers the checked nodes, checks the counts and the starting channel, hands
' the lines to DynDB_A or DynDB_B (whichever is set), then clears every check. Option Compare Text
' makes the = and Select Case string tests ignore case, but String.Replace stays case-sensitive.
Option Compare Text

Imports System.Collections.Generic
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Security.Permissions
Imports System.Web

Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form

#Region "TreeView Control & Display Routines"
    ''' <summary>
    ''' Fills the second-level detail panel from the fields of a child node's Tag, where
    ''' Level2Data(0) is the record kind. LCN and CC decide which extra field a "TFQ" row shows.
    ''' Each panel set has one branch that hides every control it fills, so a kind with no details
    ''' leaves no stale boxes on screen.
    ''' </summary>
    Private Sub TreeView1_AfterSelect_Level2(ByVal Level2Data() As String, ByVal LCN As Boolean, ByVal CC As Boolean)
        ' A statement that fails, such as reading an index past the end of Level2Data, is skipped
        ' and the remaining controls are still set.
        On Error Resume Next

        ' GroupBox2 and GroupBox3 select two panel sets with different control numbers. When
        ' neither is visible, nothing changes.
        If GroupBox2.Visible Then
            'Scanner Radio
            Select Case Level2Data(0)

                ' Because of Option Compare Text, a kind written as "cin" lands here too.
                Case "CIN"
                    Label321.Visible = True
                    Label321.Text = "  Channel"
                    Label322.Visible = True
                    TextBox323.Visible = True
                    TextBox323.Text = Level2Data(1)
                    Label324.Visible = True
                    TextBox325.Visible = True
                    TextBox325.Text = Level2Data(2)
                    Label326.Visible = True
                    TextBox327.Visible = True
                    TextBox327.Text = Level2Data(3)
                    Label328.Visible = True
                    TextBox329.Visible = True
                    TextBox329.Text = Level2Data(4)
                    Label330.Visible = True
                    TextBox331.Visible = True
                    TextBox331.Text = Level2Data(5)
                    Button321.Visible = True
                    Label332.Visible = True
                    TextBox333.Visible = True
                    ' The codes are swapped in this order so that no output is rewritten by a
                    ' later call. "2" becomes "APCO-25" last, so the "5" it contains never turns
                    ' into "Telm". A field of "3" shows "AM".
                    TextBox333.Text = Level2Data(6).Replace("1", "FM").Replace("3", "AM").Replace("4", "FMN").Replace("5", "Telm").Replace("2", "APCO-25")
                    Label334.Visible = True
                    TextBox335.Visible = True
                    TextBox335.Text = Level2Data(7)

                Case Else
                    Label321.Visible = False
                    Label322.Visible = False
                    TextBox323.Visible = False
                    Label324.Visible = False
                    TextBox325.Visible = False
                    Label326.Visible = False
                    TextBox327.Visible = False
                    Label328.Visible = False
                    TextBox329.Visible = False
                    Label330.Visible = False
                    TextBox331.Visible = False
                    Button321.Visible = False
                    Label332.Visible = False
                    TextBox333.Visible = False
                    Label334.Visible = False
                    TextBox335.Visible = False

            End Select
        Else
            'Sds100
            If GroupBox3.Visible Then
                Select Case Level2Data(0)

                    ' Fields 1 to 5 of a "TIN" row fill the boxes in order: field 3 is the talk
                    ' group ID, field 4 the mode letter and field 5 the subfleet.
                    Case "TIN"
                        Label441.Visible = True
                        Label442.Visible = True
                        TextBox443.Visible = True
                        TextBox443.Text = Level2Data(1)
                        Label444.Visible = True
                        TextBox445.Visible = True
                        TextBox445.Text = Level2Data(2)
                        Label446.Visible = True
                        Label446.Text = "Talk Group ID"
                        TextBox447.Visible = True
                        ' An "LTR" system type shows the ID through FormatTGID_LTR. Any other type
                        ' shows the raw field, or blank if the row is too short.
                        If ComboBox504.Text = "LTR" Then
                            TextBox447.Text = FormatTGID_LTR(Level2Data(3))
                        Else
                            If Level2Data.Length > 3 Then
                                TextBox447.Text = Level2Data(3)
                            Else
                                TextBox447.Text = String.Empty
                            End If
                        End If
                        ' The subfleet box appears only when field 5 has text. Otherwise its label
                        ' and box are hidden so nothing is left from an earlier row.
                        If Level2Data(5) <> String.Empty Then
                            Label448.Visible = True
                            Label448.Text = "Subfleet"
                            TextBox449.Visible = True
                            If Level2Data.Length > 5 Then
                                TextBox449.Text = Level2Data(5)
                            Else
                                TextBox449.Text = String.Empty
                            End If
                        Else
                            Label448.Visible = False
                            TextBox449.Visible = False
                        End If
                        Label450.Visible = True
                        TextBox451.Visible = True
                        ' Maps the one-letter mode to a word. Since the comparison ignores case,
                        ' "d" also shows "Digital", and any other letter leaves the box empty.
                        Select Case Level2Data(4)

                            Case "A"
                                TextBox451.Text = "Analog"

                            Case "D"
                                TextBox451.Text = "Digital"

                            Case "E"
                                TextBox451.Text = "Encrypted"

                            Case "M"
                                TextBox451.Text = "Mixed Mode"

                            Case Else
                                TextBox451.Text = String.Empty

                        End Select

                    ' A "TFQ" row uses only the frequency box plus, at most, one extra box. LCN is
                    ' checked first, so when both flags are set the LCN field (field 2) wins over
                    ' the CC field (field 3).
                    Case "TFQ"
                        Label441.Visible = True
                        Label442.Visible = False
                        TextBox443.Visible = False
                        Label444.Visible = False
                        TextBox445.Visible = False
                        Label446.Visible = True
                        Label446.Text = "Frequency"
                        TextBox447.Visible = True
                        If Level2Data.Length > 1 Then
                            TextBox447.Text = Level2Data(1)
                        Else
                            TextBox447.Text = String.Empty
                        End If
                        If LCN Then
                            Label448.Visible = True
                            Label448.Text = "LCN"
                            TextBox449.Visible = True
                            If Level2Data.Length > 2 Then
                                TextBox449.Text = Level2Data(2)
                            Else
                                TextBox449.Text = String.Empty
                            End If
                        Else
                            If CC Then
                                Label448.Visible = True
                                Label448.Text = "CC"
                                TextBox449.Visible = True
                                If Level2Data.Length > 3 Then
                                    ' This Replace is case-sensitive, so only lower-case "d" and
                                    ' "a" change: "d" shows as "P" and "a" as "S", while
                                    ' upper-case letters pass through unchanged.
                                    TextBox449.Text = Level2Data(3).Replace("d", "P").Replace("a", "S")
                                Else
                                    TextBox449.Text = String.Empty
                                End If
                            Else
                                Label448.Visible = False
                                TextBox449.Visible = False
                            End If
                        End If
                        Label450.Visible = False
                        TextBox451.Visible = False

                    ' Every other kind, including "TFS" and "SCC", has no second-level details, so
                    ' all eleven controls are hidden.
                    Case Else
                        'TFS, SCC
                        Label441.Visible = False
                        Label442.Visible = False
                        TextBox443.Visible = False
                        Label444.Visible = False
                        TextBox445.Visible = False
                        Label446.Visible = False
                        TextBox447.Visible = False
                        Label448.Visible = False
                        TextBox449.Visible = False
                        Label450.Visible = False
                        TextBox451.Visible = False

                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides the first-level detail controls of whichever panel set is showing, used when the
    ''' selected node has no first-level data.
    ''' </summary>
    Private Sub TreeView1_AfterSelect_Level1Empty()
        On Error Resume Next

        If GroupBox2.Visible Then
            'Scanner Radio
            Label311.Visible = False
            Label312.Visible = False
            TextBox313.Visible = False
            Label314.Visible = False
            TextBox315.Visible = False
        Else
            'Sds100
            If GroupBox3.Visible Then
                Label421.Visible = False
                Label422.Visible = False
                TextBox423.Visible = False
                Label424.Visible = False
                TextBox425.Visible = False
                Label426.Visible = False
                TextBox427.Visible = False
                Label428.Visible = False
                TextBox429.Visible = False
                Button421.Visible = False
                ' The check boxes are also unchecked and the site combo emptied, so an earlier
                ' system's choices cannot carry over to the next node shown.
                CheckBox420.Visible = False
                CheckBox420.Checked = False
                CheckBox421.Visible = False
                CheckBox421.Checked = False
                Label505.Visible = False
                ComboBox506.Visible = False
                ComboBox506.Items.Clear()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hides the same controls that TreeView1_AfterSelect_Level2 fills, per panel set, so no
    ''' second-level values stay visible.
    ''' </summary>
    Private Sub TreeView1_AfterSelect_Level2Empty()
        On Error Resume Next

        If GroupBox2.Visible Then
            'Scanner Radio
            Label321.Visible = False
            Label322.Visible = False
            TextBox323.Visible = False
            Label324.Visible = False
            TextBox325.Visible = False
            Label326.Visible = False
            TextBox327.Visible = False
            Label328.Visible = False
            TextBox329.Visible = False
            Label330.Visible = False
            TextBox331.Visible = False
            Button321.Visible = False
            Label332.Visible = False
            TextBox333.Visible = False
            Label334.Visible = False
            TextBox335.Visible = False
        Else
            'Sds100
            If GroupBox3.Visible Then
                Label441.Visible = False
                Label442.Visible = False
                TextBox443.Visible = False
                Label444.Visible = False
                TextBox445.Visible = False
                Label446.Visible = False
                TextBox447.Visible = False
                Label448.Visible = False
                TextBox449.Visible = False
                Label450.Visible = False
                TextBox451.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the site-type combo for the current radio type and system type, then selects the
    ''' entry named by the numeric code in Level1Data_6. Only the two radio types and the system
    ''' types "1" to "3" below add items. For any other combination the list stays empty and the
    ''' label and combo stay hidden.
    ''' </summary>
    Private Sub UpDateSiteCombo(ByVal systemtype As String, ByVal Level1Data_6 As String)
        On Error Resume Next

        ' Hidden and cleared first, so a failed or unmatched lookup never leaves the previous
        ' system's items behind.
        Label505.Visible = False
        ComboBox506.Visible = False
        ComboBox506.Items.Clear()

        Select Case _RadioType

            Case RadioType.BCD996T
                Select Case systemtype

                    Case "1"
                        ComboBox506.Items.AddRange(New Object() {"800 MHz Standard", _
                                                                 "800 MHz Splinter", _
                                                                 "800 MHz Custom"})
                        ' Turns the stored code into an item text. For example "4" becomes "800
                        ' MHz Splinter", and the Text assignment then selects the item with that
                        ' text.
                        ComboBox506.Text = Level1Data_6.Replace("3", "800 MHz Standard").Replace("4", "800 MHz Splinter").Replace("9", "800 MHz Custom")

                    Case "2"
                        ComboBox506.Items.AddRange(New Object() {"VHF Band", _
                                                                 "UHF Band", _
                                                                "800 MHz Standard", _
                                                                 "800 MHz Splinter", _
                                                                 "800 MHz Custom", _
                                                                 "900 MHz Band", _
                                                                 "APCO-25"})
                        ' Order matters here: "9" is replaced before "5", so the "900" inside "900
                        ' MHz Band" is never rewritten as "800 MHz Custom". This list alone has
                        ' "APCO-25", for code "6".
                        ComboBox506.Text = Level1Data_6.Replace("1", "VHF Band").Replace("2", "UHF Band").Replace("3", "800 MHz Standard").Replace("4", "800 MHz Splinter").Replace("9", "800 MHz Custom").Replace("5", "900 MHz Band").Replace("6", "APCO-25")

                    Case "3"
                        ComboBox506.Items.AddRange(New Object() {"Wide", _
                                                                 "Narrow"})
                        ComboBox506.Text = Level1Data_6.Replace("7", "Wide").Replace("8", "Narrow")

                End Select

            Case RadioType.BCT15
                Select Case systemtype

                    Case "1"
                        ComboBox506.Items.AddRange(New Object() {"800 MHz Standard", _
                                                                 "800 MHz Splinter", _
                                                                 "800 MHz Custom"})
                        ComboBox506.Text = Level1Data_6.Replace("3", "800 MHz Standard").Replace("4", "800 MHz Splinter").Replace("9", "800 MHz Custom")

                    Case "2"
                        ComboBox506.Items.AddRange(New Object() {"VHF Band", _
                                                                 "UHF Band", _
                                                                "800 MHz Standard", _
                                                                 "800 MHz Splinter", _
                                                                 "800 MHz Custom", _
                                                                 "900 MHz Band"})
                        ' Same mapping as the other radio type, but without the "APCO-25" entry,
                        ' so a code of "6" matches no item.
                        ComboBox506.Text = Level1Data_6.Replace("1", "VHF Band").Replace("2", "UHF Band").Replace("3", "800 MHz Standard").Replace("4", "800 MHz Splinter").Replace("9", "800 MHz Custom").Replace("5", "900 MHz Band")

                    Case "3"
                        ComboBox506.Items.AddRange(New Object() {"Wide", _
                                                                 "Narrow"})
                        ComboBox506.Text = Level1Data_6.Replace("7", "Wide").Replace("8", "Narrow")

                End Select

        End Select

        ' When the mapped text matched no item, nothing is selected and the first item is chosen.
        ' This way a visible combo always shows a value.
        If ComboBox506.Items.Count > 0 Then
            Label505.Visible = True
            ComboBox506.Visible = True
            If ComboBox506.SelectedIndex = -1 Then
                ComboBox506.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub TextBox502_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox502.KeyPress
        ' ScannerLegalCharactersOnly decides whether the key is swallowed, so only characters it
        ' allows reach the name box.
        e.Handled = ScannerLegalCharactersOnly(e)
    End Sub

    Private Sub TextBox502_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox502.GotFocus
        ' Sixteen spaces stand for an empty name. The focus handler clears them so typing starts
        ' on an empty box.
        If TextBox502.Text = "                " Then TextBox502.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Writes the edited name into field 1 of the selected node's Tag and refreshes the node's
    ''' caption. A blank entry is stored as the sixteen-space filler again, keeping the field a
    ''' fixed width.
    ''' </summary>
    Private Sub TextBox502_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox502.LostFocus
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim temp As String = TextBox502.Text
        If temp.Trim = String.Empty Then temp = "                "

        ' Only field 1 is replaced through ReplaceArray. The other comma-separated fields of the
        ' Tag stay as they were.
        TreeView1.SelectedNode.Tag = ReplaceArray(CType(TreeView1.SelectedNode.Tag, String), 1, temp)

        TreeNodeText(temp, TreeView1.SelectedNode)
    End Sub

    Private Sub Button111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button111.Click
        ' Opens a web page whose base comes from PSS.a17. The button's Tag supplies the id in the
        ' query string, and the page opens only when the combo has a selection and the Tag is not
        ' empty.
        If ComboBox111.SelectedIndex > -1 AndAlso CType(Button111.Tag, String) <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "coid=" & CType(Button111.Tag, String))
    End Sub

    Private Sub Button191_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button191.Click
        ' Same pattern, with an "aid=" parameter taken from this button's Tag.
        If ComboBox191.SelectedIndex > -1 AndAlso CType(Button191.Tag, String) <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "aid=" & CType(Button191.Tag, String))
    End Sub

    Private Sub Button121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button121.Click
        ' Same pattern, with an "stid=" parameter.
        If ComboBox121.SelectedIndex > -1 AndAlso CType(Button121.Tag, String) <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "stid=" & CType(Button121.Tag, String))
    End Sub

    Private Sub Button131_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button131.Click
        ' Same pattern, with an "aid=" parameter.
        If ComboBox131.SelectedIndex > -1 AndAlso CType(Button131.Tag, String) <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "aid=" & CType(Button131.Tag, String))
    End Sub

    Private Sub Button141_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button141.Click
        ' Same pattern, with an "sid=" parameter.
        If ComboBox141.SelectedIndex > -1 AndAlso CType(Button141.Tag, String) <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "sid=" & CType(Button141.Tag, String))
    End Sub

    Private Sub Button151_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button151.Click
        ' Same pattern, with a "ctid=" parameter.
        If ComboBox151.SelectedIndex > -1 AndAlso CType(Button151.Tag, String) <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "ctid=" & CType(Button151.Tag, String))
    End Sub

    Private Sub Button171_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button171.Click
        ' Same pattern, with an "aid=" parameter.
        If ComboBox171.SelectedIndex > -1 AndAlso CType(Button171.Tag, String) <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "aid=" & CType(Button171.Tag, String))
    End Sub

    Private Sub Button181_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button181.Click
        ' Same pattern, with an "sid=" parameter.
        If ComboBox181.SelectedIndex > -1 AndAlso CType(Button181.Tag, String) <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "sid=" & CType(Button181.Tag, String))
    End Sub

    Private Sub Button321_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button321.Click
        ' Looks up the callsign in TextBox331, trimmed and upper-cased, and does nothing when the
        ' box is blank.
        If TextBox331.Text.Trim <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "fccCallsign=" & TextBox331.Text.ToUpper.Trim)
    End Sub

    ''' <summary>
    ''' Although named Button417_Click, this handler is wired to Button421 and looks up the callsign
    ''' in the other panel's TextBox429.
    ''' </summary>
    Private Sub Button417_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button421.Click
        If TextBox429.Text.Trim <> String.Empty Then WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "fccCallsign=" & TextBox429.Text.ToUpper.Trim)
    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        ' Checks every node in the tree. Both forms show the wait cursor while the walk runs.
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, True)

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        ' Clears every check in the tree.
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, False)

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        ' BeginUpdate and EndUpdate keep the tree from repainting once for each node it expands.
        TreeView1.BeginUpdate()
        TreeView1.ExpandAll()
        TreeView1.EndUpdate()
        If TreeView1.Nodes.Count > 0 Then
            ' Selects the first child before the root so that assigning the root is a real change
            ' of selection, which the TreeView reports with a new AfterSelect event. If the root
            ' has no children, FirstNode is Nothing and the selection is simply cleared first.
            TreeView1.SelectedNode = TreeView1.Nodes(0).FirstNode
            TreeView1.SelectedNode = TreeView1.Nodes(0)
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        ' After collapsing, the root is selected so the selection never sits on a hidden node.
        TreeView1.CollapseAll()
        If TreeView1.Nodes.Count > 0 Then
            TreeView1.SelectedNode = TreeView1.Nodes(0)
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Imports the checked tree nodes. The button is disabled and the wait cursor shown first.
    ''' Every failed check shows a message and restores the button and cursors before leaving, so
    ''' the user can fix the input and press it again.
    ''' </summary>
    Private Sub Button512_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button512.Click
        Dim AnyChecked As Boolean
        Dim SelSystemCount As Integer, SelSiteCount As Integer, SelChanCount As Integer, SelTGIDCount As Integer
        Dim strbank As String
        Dim bank1a, bank1z, startbank, endbank As Integer
        Dim SystemTypeForMessage As String = String.Empty
        Dim SingleNarrowBand As Integer
        Dim sarray As New ArrayList

        On Error Resume Next

        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Button512.Enabled = False
        ' DoEvents lets the disabled button and the wait cursor paint before the long walk and
        ' import begin.
        System.Windows.Forms.Application.DoEvents()

        If DynDB_A IsNot Nothing Then
            ' Collects the checked lines into sarray and counts the checked systems, sites,
            ' channels and TGIDs, all returned through the arguments.
            EnumerateTreeImport(TreeView1.Nodes, sarray, AnyChecked, SelSystemCount, SelSiteCount, SelChanCount, SelTGIDCount, String.Empty)

            If Not AnyChecked Then
                Message(Me, "Nothing Is Selected" & CR & CR & "Select Items To Import")
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            If ComboBox504.Visible Then
                If ComboBox504.SelectedIndex = -1 Then
                    Message(Me, "Must Select System Type")
                    Button512.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            ' This database path accepts at most one checked site per system.
            If SelSiteCount > 1 Then
                Message(Me, "Multiple Sites Selected Per System" & CR & CR & "Select Only One Site And Try Again")
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            strbank = TextBox511.Text.Trim
            ' The bank is looked up before the text is validated. Its value is only used after the
            ' numeric and range checks below pass.
            bank1a = GetBank_A_D(strbank)
            If strbank = String.Empty OrElse Not IsNumericStr(strbank) Then
                Message(Me, "Starting Channel Must Be Selected")
                TextBox511.Focus()
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' The start channel must lie between 1 and MaxChannels inclusive.
            If CInt(strbank) < 1 OrElse CInt(strbank) > MaxChannels Then
                Message(Me, "Starting Channel Must Be A Number Between 1 And " & CType(MaxChannels, String) & ".")
                TextBox511.Focus()
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' A result of 0 is treated as no usable end channel, and the handler returns without a
            ' message.
            bank1z = GetEndingChannel_A_D(bank1a)
            If bank1z = 0 Then
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            ' Free slots run from the start channel to bank1z inclusive. For example, start 95 and
            ' end 100 give 6 slots, so 10 selected channels ask whether importing only 6 is
            ' acceptable.
            If SelChanCount > bank1z - CInt(strbank) + 1 Then
                If MyMessageBox.Show(fMain, CType(SelChanCount, String) & " Channels Selected" & CR & CR & CType(bank1z - CInt(strbank) + 1, String) & " Will Be Imported", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.Cancel Then
                    Button512.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            If SelTGIDCount > 0 Then
                ' Uses integer division. For example, with MaxChannels 1100, bank 2 and start 150:
                ' SingleNarrowBand = 150 - 100 * 1 = 50, startbank = 100 + 50 = 150 and endbank =
                ' 200, so 51 TGID slots are free.
                SingleNarrowBand = CInt(strbank) - (MaxChannels \ 11) * (bank1a - 1)
                startbank = (bank1a - 1) * 100 + SingleNarrowBand
                endbank = 100 * bank1a
                ' endbank is 0 only when the bank returned by GetBank_A_D is 0, and then the
                ' import is abandoned.
                If endbank = 0 Then
                    Button512.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If

                If SelTGIDCount > endbank - startbank + 1 Then
                    If MyMessageBox.Show(fMain, CType(SelTGIDCount, String) & " TGID's Selected" & CR & CR & CType(endbank - startbank + 1, String) & " Will Be Imported", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.Cancel Then
                        Button512.Enabled = True
                        fMain.Cursor = Cursors.Arrow
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                End If
            End If
            ' This database takes the lines as a List(Of String) together with the start, end and
            ' bank numbers worked out above.
            DynDB_A.Import(3, Nothing, sarray.Cast(Of String).ToList, strbank, bank1z, bank1a, startbank, endbank)


        ElseIf DynDB_B IsNot Nothing Then
            ' Here the walk also reports a system type letter in SystemTypeForMessage, which the
            ' site and TGID checks below use.
            EnumerateTreeImport(TreeView1.Nodes, sarray, AnyChecked, SelSystemCount, SelSiteCount, SelChanCount, SelTGIDCount, SystemTypeForMessage)

            If Not AnyChecked Then
                Message(Me, "Nothing Is Selected" & CR & CR & "Select Items To Import")
                Button512.Enabled = True
                fMain.Cursor = Cursors.Arrow
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            If ComboBox504.Visible Then
                If ComboBox504.SelectedIndex = -1 Then
                    Message(Me, "Must Select System Type")
                    Button512.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            ' A single-site scanner rejects any system with more than one checked site. Otherwise
            ' only "S" and "L" systems are limited to one site.
            Select Case ScannerSingleSiteDMA

                Case False
                    If SelSiteCount > 1 Then
                        If SystemTypeForMessage = "S" Then
                            Message(Me, "Multiple Sites Selected For a SCAT System" & CR & CR & "Select Only One Site And Try Again")
                            Button512.Enabled = True
                            fMain.Cursor = Cursors.Arrow
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If

                        If SystemTypeForMessage = "L" Then
                            Message(Me, "Multiple Sites Selected For a LTR System" & CR & CR & "Select Only One Site And Try Again")
                            Button512.Enabled = True
                            fMain.Cursor = Cursors.Arrow
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                    End If

                Case True
                    If SelSiteCount > 1 Then
                        Message(Me, "Multiple Sites Selected Per System For a Single Site Scanner" & CR & CR & "Select Only One Site And Try Again")
                        Button512.Enabled = True
                        fMain.Cursor = Cursors.Arrow
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
            End Select

            ' An "S" system must have no TGID groups checked at all.
            If SystemTypeForMessage = "S" Then
                If SelTGIDCount > 0 Then
                    Message(Me, "TGID Groups Selected For a SCAT System" & CR & CR & "Scanner Does Not Track TGID's" & CR & CR & "Un Check All TGID Groups And Try Again")
                    Button512.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If
            ' This database takes the ArrayList as it is, with no channel range.
            DynDB_B.Import(3, sarray, Nothing, String.Empty, String.Empty)
        End If

        ' Reached only after an import. Clearing every check stops the same items from being
        ' imported twice by mistake.
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, False)
        Button512.Enabled = True
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Saves the three option check boxes into the remembered settings before closing, so they
    ''' apply the next time the form opens.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        RRRememberme = CheckBox4006.Checked
        RRControlChannelOnly = CheckBox507.Checked
        RRUseDescriptionName = CheckBox1.Checked
        Close()
    End Sub

    ''' <summary>
    ''' Walks only the top-level nodes. For each "SIN" node, SINRoutines decides a SiteAction. Only
    ''' when that is not empty does each child whose Tag starts with "SIF" go through SIFRoutines
    ''' with the same action.
    ''' </summary>
    Private Sub EnumerateTreeViewTrunkingLogic(ByVal nodecollection As TreeNodeCollection)
        On Error Resume Next

        Dim SiteAction As String = String.Empty
        For Each tNode1 As TreeNode In nodecollection
            Select Case Mid(CType(tNode1.Tag, String), 1, 3)

                Case "SIN"
                    ' Both values are reset for each system, so one system's result never carries
                    ' over to the next.
                    SiteAction = String.Empty
                    SystemTypeForMessage(0) = String.Empty
                    SINRoutines(tNode1, SiteAction)
                    If SiteAction <> String.Empty Then

                        For Each tNode2 As TreeNode In tNode1.Nodes
                            Select Case Mid(CType(tNode2.Tag, String), 1, 3)

                                Case "SIF"
                                    SIFRoutines(tNode2, SiteAction)

                            End Select
                        Next

                    End If

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Chooses the system kind from Tag fields 3 to 5 and passes it to SINRadioSpecific, which sets
    ''' SiteAction. Field 11 is kept in SystemTypeForMessage(1). A Tag with fewer than 12 fields
    ''' raises on the index, and the caller's On Error Resume Next moves on to its next statement.
    ''' </summary>
    Private Sub SINRoutines(ByVal tNode1 As TreeNode, ByRef SiteAction As String)
        Dim chararray() As String = CType(tNode1.Tag, String).Split(","c)
        SystemTypeForMessage(1) = chararray(11)

        Select Case chararray(3)

            ' For family "1", field 4 "1" or "3" picks "MOTO TYPE1". Any other value falls back to
            ' field 5, where "3" or "16" picks "MOTO P25" and anything else "MOTO UNKNOWN".
            Case "1"
                Select Case chararray(4)

                    Case "1", "3"
                        SINRadioSpecific(tNode1, "MOTO TYPE1", SiteAction)

                    Case Else
                        Select Case chararray(5)

                            Case "3", "16"
                                SINRadioSpecific(tNode1, "MOTO P25", SiteAction)

                            Case Else
                                SINRadioSpecific(tNode1, "MOTO UNKNOWN", SiteAction)

                        End Select
                End Select

            ' For family "2", field 4 "10" or "11" is narrow, "22" is SCAT, and every other value
            ' is wide.
            Case "2"
                Select Case chararray(4)

                    Case "10", "11"
                        SINRadioSpecific(tNode1, "EDACS NARROW", SiteAction)

                    Case "22"
                        SINRadioSpecific(tNode1, "EDACS SCAT", SiteAction)

                    Case Else
                        SINRadioSpecific(tNode1, "EDACS WIDE", SiteAction)

                End Select

            Case "3"
                SINRadioSpecific(tNode1, "LTR", SiteAction)

            Case "8"
                ' Any family code not listed makes no call, so SiteAction stays empty and the
                ' caller skips that system's sites.
                SINRadioSpecific(tNode1, "P25", SiteAction)

        End Select

    End Sub

#End Region

End Class
