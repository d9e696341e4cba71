' Handles the trunking-type and band combo boxes on the import tree, plus a lookup tab and an id
' search tab. Closing the type combo turns the shown label into a numeric code, using chained
' Replace calls picked by _RadioType. That code goes into field 10 of the top-level node's
' comma-separated Tag; the band combo writes field 6 instead. The lookup button calls rr by zip
' code, callsign or proximity and puts a text report at the top of TextBox101, leaving
' ZipInfo1.ctid in Button2002.Tag for the web-page button. Option Compare Text makes = and Select
' Case ignore case here, but String.Replace and Contains still match case.
Option Compare Text

Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form

#Region "IMPORT RADIOREFERENCE"

#Region "VARIABLES"

#End Region

#Region "COMBO BOXES"

    ''' <summary>
    ''' Runs when the trunk-type list closes. It stores the chosen type as a code on the system
    ''' node, sets the band code of SIF children when the band combo is hidden, refreshes the site
    ''' combo and updates CheckBox507.
    ''' </summary>
    Private Sub ComboBox504_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox504.DropDownClosed

        ' Any runtime error skips to the next statement. For example, if GetFirstLevelNode gives
        ' Nothing, every later use of oNodeMain fails silently and the handler just runs to its
        ' end.
        On Error Resume Next

        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim iTmp As String = String.Empty

        ' Each model has its own label list and code numbering, so the same label can give
        ' different codes. For example, "LTR" becomes "8" on BC780XLT, "9" on BC250D, "5" on BCT15
        ' and "4" on BCT15X.
        Select Case _RadioType
            Case RadioType.BC780XLT
                iTmp = ComboBox504.Text.Replace("Off", "0").Replace("Motorola Type 1", "1").Replace("Motorola Type 2 800", "2").Replace("Motorola Type 2 900", "3").Replace("Motorola Type 2 VHF", "4").Replace("Motorola Type 2 UHF", "5").Replace("EDACS Wide", "6").Replace("EDACS Narrow", "7").Replace("LTR", "8")
            Case RadioType.BC250D, RadioType.BC785D
                iTmp = ComboBox504.Text.Replace("Off", "0").Replace("Motorola Type 1", "1").Replace("Motorola Type 2 800", "2").Replace("Motorola Type 2 900", "3").Replace("Motorola Type 2 VHF", "4").Replace("Motorola Type 2 UHF", "5").Replace("EDACS Wide", "6").Replace("EDACS Narrow", "7").Replace("EDACS SCAT", "8").Replace("LTR", "9")
            Case RadioType.BC296D, RadioType.BC796D
                ' Longer labels are replaced before their prefixes. "Motorola Type 1 Custom" must
                ' become "10" before "Motorola Type 1" is replaced, or the text would end up as "1
                ' Custom".
                iTmp = ComboBox504.Text.Replace("Off", "0").Replace("Motorola Type 1 Custom", "10").Replace("Motorola Type 2 Custom", "11").Replace("Motorola Type 2 / P25 800", "2").Replace("Motorola Type 2 / P25 900", "3").Replace("Motorola Type 2 / P25 VHF", "4").Replace("Motorola Type 2 / P25 UHF", "5").Replace("Motorola Type 1", "1").Replace("EDACS Wide", "6").Replace("EDACS Narrow", "7").Replace("EDACS SCAT", "8").Replace("LTR", "9")
            Case RadioType.BCT15
                iTmp = ComboBox504.Text.Replace("Motorola Type 1", "1").Replace("Motorola Type 2", "2").Replace("EDACS Wide / Narrow", "3").Replace("EDACS SCAT", "4").Replace("LTR", "5")
            Case RadioType.BCD996T
                iTmp = ComboBox504.Text.Replace("Motorola Type 1", "1").Replace("Motorola Type 2 / P25", "2").Replace("EDACS Wide / Narrow", "3").Replace("EDACS SCAT", "4").Replace("LTR", "5")
            Case RadioType.BCD396T
                iTmp = ComboBox504.Text.Replace("MOT P25", "1").Replace("MOT 800 MHz Standard", "2").Replace("MOT 800 MHz Splinter", "3").Replace("MOT Type 2 900 MHz", "4").Replace("MOT Type 2 VHF", "5").Replace("MOT Type 2 UHF", "6").Replace("EDACS Wide", "7").Replace("EDACS Narrow", "8").Replace("EDACS SCAT", "9").Replace("LTR", "10").Replace("MOT 800 MHz Custom", "11")
            Case RadioType.BR330T
                iTmp = ComboBox504.Text.Replace("MOT 800 MHz Standard", "1").Replace("MOT 800 MHz Splinter", "2").Replace("MOT Type 2 900 MHz", "3").Replace("MOT Type 2 VHF", "4").Replace("MOT Type 2 UHF", "5").Replace("EDACS Wide", "6").Replace("EDACS Narrow", "7").Replace("EDACS SCAT", "8").Replace("LTR", "9").Replace("MOT 800 MHz Custom", "10")
            Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC
                iTmp = ComboBox504.Text.Replace("Motorola", "1").Replace("EDACS Wide / Narrow", "2").Replace("EDACS SCAT", "3").Replace("LTR", "4")
            Case RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                iTmp = ComboBox504.Text.Replace("Motorola", "1").Replace("EDACS Wide / Narrow", "2").Replace("EDACS SCAT", "3").Replace("LTR", "4").Replace("P25 Standard Trunk", "5").Replace("P25 One-Freq Trunk", "6")
            ' These two models have no mapping, so iTmp stays empty. Field 10 of the Tag is then
            ' left as it was, and UpDateSiteCombo receives an empty string.
            Case RadioType.BCD436HP
            Case RadioType.BCD536HP
        End Select

        ' Whatever node is selected, the type is written on its first-level ancestor, so every
        ' node under one system shares a single type code.
        Dim oNodeMain As TreeNode = GetFirstLevelNode(TreeView1.SelectedNode)

        If iTmp.Length > 0 Then
            oNodeMain.Tag = ReplaceArray(oNodeMain.Tag, 10, iTmp)
        End If

        ' When the band combo is hidden, the band of each SIF child is derived from the type.
        ' EDACS gives "7" and anything else "3", the same codes ComboBox506 writes for "Wide" and
        ' "800 MHz Standard". Because of Option Compare Text, the "SIF" prefix test ignores case.
        If Not ComboBox506.Visible Then
            For Each oNode As TreeNode In oNodeMain.Nodes
                Select Case Mid(oNode.Tag, 1, 3)
                    Case "SIF"
                        If ComboBox504.Text.Contains("EDACS") Then
                            oNode.Tag = ReplaceArray(oNode.Tag, 6, "7")
                        Else
                            oNode.Tag = ReplaceArray(oNode.Tag, 6, "3")
                        End If
                End Select
            Next
        End If

        ' Field 6 is read from the selected node's own Tag, not from oNodeMain. The length check
        ' keeps iArray(6) within range when the Tag has fewer than seven fields.
        If oNodeMain.Level = 1 OrElse oNodeMain.Level = 2 Then
            Dim iArray() As String = Nothing
            iArray = CStr(Me.TreeView1.SelectedNode.Tag).Split(",")
            If iArray.Length > 6 Then
                UpDateSiteCombo(iTmp, iArray(6))
            End If
        End If

        ' Runs last, so the checkbox reflects the text just chosen.
        CheckBox507_Visible()

    End Sub

    ''' <summary>
    ''' Stores the chosen band code in field 6 of a level-1 node, or of the parent when a level-2
    ''' node is selected. Nodes at other levels are not changed.
    ''' </summary>
    Private Sub ComboBox506_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox506.DropDownClosed

        On Error Resume Next

        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim iTmp As String = String.Empty

        ' "Wide" and "Narrow" are replaced after every multi-word label, so they only match the
        ' short entries. For example, "UHF Band" becomes "2" and "Narrow" becomes "8".
        iTmp = ComboBox506.Text.Replace("VHF Band", "1").Replace("UHF Band", "2").Replace("800 MHz Standard", "3").Replace("800 MHz Splinter", "4").Replace("900 MHz Band", "5").Replace("APCO-25", "6").Replace("Wide", "7").Replace("Narrow", "8").Replace("800 MHz Custom", "9")

        If iTmp.Length > 0 Then
            Select Case Me.TreeView1.SelectedNode.Level
                Case 1
                    Me.TreeView1.SelectedNode.Tag = ReplaceArray(Me.TreeView1.SelectedNode.Tag, 6, iTmp)
                Case 2
                    Me.TreeView1.SelectedNode.Parent.Tag = ReplaceArray(Me.TreeView1.SelectedNode.Parent.Tag, 6, iTmp)
            End Select
        End If

    End Sub

#End Region

#Region "TEXT BOXES"

    Private Sub TextBox511_KeyPress(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox511.KeyPress
        ' A True result from TextBoxNumbersOnly marks the key as handled, which stops the
        ' character from reaching the box.
        e.Handled = TextBoxNumbersOnly(e)
    End Sub

#End Region

#Region "CONTROL VISIBILITY"

    ''' <summary>
    ''' Locks the form for a long operation and shows wait cursors on this form and on fMain.
    ''' DoEvents before and after lets pending paints and the cursor change show before the busy
    ''' work starts. Pair each call with Common_Enable.
    ''' </summary>
    Private Sub Common_Disable()
        Application.DoEvents()
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        TabControl1.Enabled = False
        GroupBox2.Visible = False
        GroupBox3.Visible = False
        CheckBox1.Enabled = False
        GroupBox5.Enabled = False
        GroupBox6.Enabled = False
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Undoes Common_Disable after the tree has been filled and sorts TreeView1 first. GroupBox2
    ''' and GroupBox3, which Common_Disable hid, are not shown again here.
    ''' </summary>
    Private Sub Common_Enable()
        Application.DoEvents()
        TreeView1.Sort()
        TabControl1.Enabled = True
        CheckBox1.Enabled = True
        GroupBox5.Enabled = True
        GroupBox6.Enabled = True
        Button512.Focus()
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
        Application.DoEvents()

    End Sub

#End Region

#Region "IMPORT BUTTONS"

    ''' <summary>
    ''' Runs one lookup based on the checked radio button and builds a multi-line report in iTmp. If
    ''' the lookup finds nothing, the report stays empty, but the separator line is still added.
    ''' </summary>
    Private Sub Button2001_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2001.Click

        On Error Resume Next

        ' No lookup can run without AuthInfo1, because every rr call below passes it.
        If AuthInfo1 Is Nothing Then Exit Sub

        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        ' Button2002 starts disabled and is enabled again only when a zip lookup succeeds. This
        ' keeps Button2002.Tag matched to the last result shown.
        Button2002.Enabled = False

        Dim iTmp As String = String.Empty
        Dim iCnt As Integer

        If RadioButton2001.Checked Then

            If TextBox2001.Text.Trim <> String.Empty Then

                Dim ZipInfo1 As com.radioreference.api.ZipInfo = rr.getZipcodeInfo(TextBox2001.Text.Trim, AuthInfo1)

                If ZipInfo1 IsNot Nothing Then
                    iTmp &= "Zipcode:  " & TextBox2001.Text.Trim & vbNewLine
                    iTmp &= "Latitude:  " & FormatLocation(ZipInfo1.lat) & vbNewLine
                    iTmp &= "Longitude:  " & FormatLocation(ZipInfo1.lon) & vbNewLine
                    iTmp &= "City:  " & ZipInfo1.city & vbNewLine

                    ' Button2002_Click reads this ctid value when it builds the web address.
                    Button2002.Tag = ZipInfo1.ctid

                    Button2002.Enabled = True

                    Dim StateInfo1 As com.radioreference.api.StateInfo = rr.getStateInfo(ZipInfo1.stid, AuthInfo1)

                    If StateInfo1 IsNot Nothing Then iTmp &= "State:  " & StateInfo1.stateName & vbNewLine
                End If

            End If

        ElseIf RadioButton2002.Checked Then

            If TextBox2001.Text.Trim <> String.Empty Then

                Dim ZipInfo1 As com.radioreference.api.fccCallsignDetails = rr.fccGetCallsign(TextBox2001.Text.Trim, AuthInfo1)

                If ZipInfo1 IsNot Nothing Then
                    iTmp &= "Callsign:  " & TextBox2001.Text.Trim & vbNewLine
                    iTmp &= "Grant Date:  " & ZipInfo1.grantDate & vbNewLine
                    iTmp &= "License:  " & ZipInfo1.licensee & vbNewLine
                    iTmp &= "Status:  " & ZipInfo1.status & vbNewLine

                    ' When the service returns codes, each one is listed with its description.
                    ' Otherwise the raw radioService value is shown.
                    Dim CodeInfo1() As com.radioreference.api.fccRadioServiceCode = rr.fccGetRadioServiceCode(ZipInfo1.radioService, AuthInfo1)
                    If CodeInfo1 IsNot Nothing Then
                        For iCnt = 0 To CodeInfo1.Length - 1
                            iTmp &= "Radio Service:  " & CodeInfo1(iCnt).code & " - " & CodeInfo1(iCnt).description & vbNewLine
                        Next
                    Else
                        iTmp &= "Radio Service:  " & ZipInfo1.radioService & vbNewLine
                    End If

                    iTmp &= "Notes:  " & ZipInfo1.notes & vbNewLine

                    For iCnt = 0 To ZipInfo1.frequencies.Length - 1
                        iTmp &= "Frequency:  " & RemoveAfterChar(".", ZipInfo1.frequencies(iCnt).frequency.ToString) & vbNewLine
                        iTmp &= "Location Number:  " & ZipInfo1.frequencies(iCnt).locationNumber & vbNewLine
                        iTmp &= "Class:  " & ZipInfo1.frequencies(iCnt).[class] & vbNewLine
                        iTmp &= "Emission:  " & ZipInfo1.frequencies(iCnt).emission & vbNewLine
                        iTmp &= "Power:  " & ZipInfo1.frequencies(iCnt).power & vbNewLine
                        iTmp &= "Mobiles:  " & ZipInfo1.frequencies(iCnt).mobiles & vbNewLine
                        iTmp &= "Pagers:  " & ZipInfo1.frequencies(iCnt).pagers & vbNewLine
                    Next

                    For iCnt = 0 To ZipInfo1.locations.Length - 1
                        iTmp &= "Address:  " & ZipInfo1.locations(iCnt).address & vbNewLine
                        iTmp &= "City:  " & ZipInfo1.locations(iCnt).city & vbNewLine
                        iTmp &= "County:  " & ZipInfo1.locations(iCnt).county & vbNewLine
                        iTmp &= "State:  " & ZipInfo1.locations(iCnt).state & vbNewLine
                        iTmp &= "Location Number:  " & ZipInfo1.locations(iCnt).locationNumber & vbNewLine
                        iTmp &= "Tower ID:  " & ZipInfo1.locations(iCnt).towerId & vbNewLine
                        iTmp &= "Antenna Height:  " & ZipInfo1.locations(iCnt).antennaHeight & vbNewLine
                        iTmp &= "Structure Height:  " & ZipInfo1.locations(iCnt).structureHeight & vbNewLine
                        iTmp &= "Elevation:  " & ZipInfo1.locations(iCnt).elevation & vbNewLine
                        iTmp &= "Latitude:  " & FormatLocation(ZipInfo1.locations(iCnt).lat.ToString) & vbNewLine
                        iTmp &= "Longitude:  " & FormatLocation(ZipInfo1.locations(iCnt).lon.ToString) & vbNewLine
                        iTmp &= "Type:  " & ZipInfo1.locations(iCnt).type & vbNewLine
                    Next
                End If

            End If
        ElseIf RadioButton2003.Checked Then
            ' "Nautical Miles" must be replaced before "Miles", or it would become "Nautical m"
            ' instead of "n".
            Dim iTmp2 As String = ComboBox2001.Text.Replace("Nautical Miles", "n").Replace("Miles", "m").Replace("Kilometers", "k")
            ' CDec throws on empty or bad input. On Error Resume Next then skips this assignment,
            ' ZipInfo1 stays Nothing, and only the separator is added.
            Dim ZipInfo1() As com.radioreference.api.proxCallsignResult = rr.fccGetProxCallsigns(CDec(TextBox2002.Text.Trim), CDec(TextBox2003.Text.Trim), CDec(TextBox2004.Text.Trim), iTmp2, AuthInfo1)

            If ZipInfo1 IsNot Nothing Then
                For iCnt = 0 To ZipInfo1.Length - 1
                    iTmp &= "Callsign:  " & ZipInfo1(iCnt).callsign & vbNewLine
                    iTmp &= "Licensee:  " & ZipInfo1(iCnt).licensee & vbNewLine
                    iTmp &= "Distance:  " & ZipInfo1(iCnt).distance & vbNewLine
                    iTmp &= "Latitude:  " & FormatLocation(ZipInfo1(iCnt).lat.ToString) & vbNewLine
                    iTmp &= "Longitude:  " & FormatLocation(ZipInfo1(iCnt).lon.ToString) & vbNewLine & vbNewLine
                Next
            End If
        End If

        ' The newest report and its separator are inserted at position 0, so earlier results move
        ' down below it.
        TextBox101.Text = TextBox101.Text.Insert(0, iTmp & "------------------------------------------------------------------------------------------------------------------------------------------------------------" + ControlChars.NewLine + ControlChars.NewLine)

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Opens a web page for the ctid saved by the last zip lookup. It does nothing unless
    ''' ComboBox111 has a selection and Button111.Tag is set; under VB string rules an unset Tag
    ''' counts as empty.
    ''' </summary>
    Private Sub Button2002_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2002.Click

        If ComboBox111.SelectedIndex = -1 Then Exit Sub

        If CStr(Button111.Tag) = String.Empty Then Exit Sub

        WebPage(Crypt.Decrypt17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "ctid=" & CStr(Button2002.Tag))

    End Sub

#End Region

#Region "SEARCH BUTTONS"

    ''' <summary>
    ''' A single handler covers all three radio buttons. It enables the inputs for the chosen mode
    ''' and renames Label2001 to match. Only zip mode turns Button2002 back on.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2001.CheckedChanged, RadioButton2002.CheckedChanged, RadioButton2003.CheckedChanged
        If RadioButton2001.Checked Then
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
        ElseIf RadioButton2002.Checked Then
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
        ElseIf RadioButton2003.Checked Then
            Button2002.Enabled = False
            Label2001.Text = String.Empty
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

    ''' <summary>
    ''' The latitude and longitude boxes also accept sign and period characters, because CDec parses
    ''' them as signed decimals.
    ''' </summary>
    Private Sub TextBox2002_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2003.KeyPress, TextBox2002.KeyPress
        e.Handled = TextBoxNumbersAndDashPeriodPlusOnly(e)
    End Sub

    Private Sub TextBox2004_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2004.KeyPress, TextBox2002.KeyPress
        e.Handled = TextBoxNumbersAndPeriodOnly(e)
    End Sub

    ''' <summary>
    ''' Only RadioButton6001 is wired here. Clearing it also raises CheckedChanged, so the ElseIf
    ''' branch sets "sid =" when RadioButton6002 takes over.
    ''' </summary>
    Private Sub RadioButton6001_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6001.CheckedChanged
        If RadioButton6001.Checked Then
            Label6001.Text = "aid ="
        ElseIf RadioButton6002.Checked Then
            Label6001.Text = "sid ="
        End If
    End Sub

    ''' <summary>
    ''' Looks up the id typed in TextBox6001. For "aid =", the empty-value message drops " =",
    ''' giving "aid Must Contain A Value".
    ''' </summary>
    Private Sub Button6001_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6001.Click

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If TextBox6001.Text.Trim = String.Empty Then
            TextBox6001.Focus()
            Message(Me, Label6001.Text.Replace(" =", String.Empty) + " Must Contain A Value")
            Exit Sub
        End If

        If RadioButton6001.Checked Then
            ' The id reaches Button132_Click through Button131.Tag, because that handler is called
            ' with no sender or event arguments.
            Button131.Tag = TextBox6001.Text.Trim
            Button132_Click(Nothing, Nothing)
        ElseIf RadioButton6002.Checked Then
            ' The trunk download is wrapped in Common_Disable and Common_Enable so the form stays
            ' locked and shows a wait cursor while RetriveDataTrunking fills the tree.
            Common_Disable()
            RetriveDataTrunking(TextBox6001.Text.Trim, 3)
            Common_Enable()
        End If

    End Sub

    ''' <summary>
    ''' Opens the web page for the typed id. The query key comes from the label: "aid =" becomes
    ''' "aid=", so an input of 123 appends "aid=123" to the decrypted address.
    ''' </summary>
    Private Sub Button6002_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6002.Click

        If TextBox6001.Text = String.Empty Then
            Button6001.Focus()
            Message(Me, Label6001.Text.Replace(" =", String.Empty) + " Must Contain A Value")
            Exit Sub
        End If

        WebPage(Crypt.Decrypt17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & Label6001.Text.Replace(" =", "=") + TextBox6001.Text.Trim)

    End Sub

    Private Sub TextBox6001_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6001.KeyPress
        e.Handled = TextBoxNumbersOnly(e)
    End Sub


#End Region

#Region "CONTROL VISIBLITY"

    ''' <summary>
    ''' String.Contains matches case, so the text is upper-cased first. "Motorola Type 1" shows the
    ''' checkbox through "MOT", while "EDACS Wide" hides it. A hidden ComboBox504 always hides the
    ''' checkbox.
    ''' </summary>
    Private Sub CheckBox507_Visible()
        If ComboBox504.Visible AndAlso (ComboBox504.Text.ToUpper.Contains("MOT") OrElse ComboBox504.Text.ToUpper.Contains("P25")) Then
            CheckBox507.Visible = True
        Else
            CheckBox507.Visible = False
        End If
    End Sub

#End Region

#Region "OTHER"

    Private Sub ComboBox111_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox111.SelectedIndexChanged

    End Sub

#End Region

#End Region

End Class
