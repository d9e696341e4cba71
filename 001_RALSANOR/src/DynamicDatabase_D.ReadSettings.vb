' Reads the radio's settings reply lines and copies each value into the matching control or grid
' cell on this form. Each line is split on commas, and its first field is a command tag that picks
' the target. Which tags are understood, and at which field positions, depends on the radio family
' in Main._RadioType. Grids keyed by a number in the line are updated in place, so their rows must
' exist beforehand. The lockout and IFX grids instead get one appended row per line and are
' emptied first. When the same tag appears more than once, the later line overwrites the earlier
' one.
Option Compare Text

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ''' <summary>
    ''' Walks Lines in order and routes each parsed line by its tag. Lines with an unknown tag, or
    ''' too few fields for a given control, are skipped field by field; the control keeps its old
    ''' value. Radio types not named in the outer Select Case change nothing on the form.
    ''' </summary>
    Private Sub ProcessSettings(ByVal Lines As List(Of String))

        Dim Values() As String
        Dim Index As Integer

        Select Case Main._RadioType

            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT

                ' GLF lines append lockout rows rather than overwrite them, so the grid is emptied
                ' first; otherwise a second read would duplicate every entry.
                DataGridViewLockout.Rows.Clear()

                For Each Currentline In Lines

                    ' A line without commas still yields a one-element array, so Values(0) always
                    ' holds the tag text.
                    Values = Currentline.Split(","c)

                    If Not Values Is Nothing AndAlso Values.Length > 0 Then

                        ' Option Compare Text makes this match ignore case, so a tag of "mdl" is
                        ' treated the same as "MDL".
                        Select Case Values(0).Trim

                            Case "MDL"
                                If Values.Length > 1 Then TextBox101.Text = Values(1)
                            Case "VER"
                                If Values.Length > 1 Then TextBox102.Text = Values(1)
                            Case "PRI"
                                ' Digit codes become labels by chained replacement, for example
                                ' "2" becomes "Plus On" and "3" becomes "DND".
                                If Values.Length > 1 Then ComboBox107.Text = Values(1).Replace("0", "Off").Replace("1", "On").Replace("2", "Plus On").Replace("3", "DND")
                            Case "KBP"
                                ' "0" shows as "Auto" and "99" shows as "Off"; any other level
                                ' such as "5" is shown unchanged.
                                If Values.Length > 1 Then ComboBox110.Text = If(Values(1) = "0", "Auto", If(Values(1) = "99", "Off", Values(1)))
                                If Values.Length > 2 Then CheckBox111.Checked = ToBool(Values(2))
                            Case "BSV"
                                If Values.Length > 1 Then ComboBox113.Text = Values(1)
                            Case "BLT"
                                ' Two-letter backlight codes are expanded, for example "KS"
                                ' becomes "Key + Squelch" and "SQ" becomes "Squelch".
                                If Values.Length > 1 Then ComboBox114Handy.Text = Values(1).Replace("AF", "Always Off").Replace("AO", "Always On").Replace("SQ", "Squelch").Replace("KY", "Keypress").Replace("KS", "Key + Squelch")

                            Case "CNT"
                                If Values.Length > 1 Then ComboBox116.Text = Values(1)

                            Case "BPL"
                                ' Only numeric text is applied, and the number itself is used as
                                ' the zero-based list position, so "2" selects the third entry.
                                If Values.Length > 1 Then If IsNumericStr(Values(1)) Then ComboBox120.SelectedIndex = CInt(Values(1))

                            Case "SCN"
                                ' Only fields 4 and 9 of the scan settings line are shown on this
                                ' form; the other fields are ignored.
                                If Values.Length > 4 Then CheckBox118.Checked = ToBool(Values(4))
                                If Values.Length > 9 Then CheckBox119.Checked = ToBool(Values(9))

                            Case "SCO"
                                ' The UBC126AT reply carries one more flag at field 3, which moves
                                ' the CheckBox204_125 flag from field 3 to field 4.
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT
                                        ' The delay number gets a unit suffix to match the combo's
                                        ' item text, so "2" becomes "2 Sec.".
                                        If Values.Length > 1 Then ComboBox201_125.Text = Values(1) & " Sec."
                                        If Values.Length > 2 Then CheckBox202_125.Checked = ToBool(Values(2))
                                        If Values.Length > 3 Then CheckBox204_125.Checked = ToBool(Values(3))
                                    Case Main.RadioType.UBC126AT
                                        If Values.Length > 1 Then ComboBox201_125.Text = Values(1) & " Sec."
                                        If Values.Length > 2 Then CheckBox202_125.Checked = ToBool(Values(2))
                                        If Values.Length > 3 Then CheckBox203_125.Checked = ToBool(Values(3))
                                        If Values.Length > 4 Then CheckBox204_125.Checked = ToBool(Values(4))
                                End Select

                            Case "CLC"
                                If Values.Length > 1 Then ComboBox211.Text = Values(1).Replace("0", "Off").Replace("1", "CC Pri").Replace("2", "CC DND").Replace("3", "CC Only")
                                If Values.Length > 2 Then CheckBox213.Checked = ToBool(Values(2))
                                If Values.Length > 3 Then CheckBox214.Checked = ToBool(Values(3))
                                If Values.Length > 4 Then
                                    ' Field 4 is a string of one-character flags, one per check
                                    ' box, and at least five characters are needed before any are
                                    ' read. For "101101", CheckBox216 gets ToBool("1"),
                                    ' CheckBox217 gets ToBool("0"), and so on through the sixth
                                    ' character for CheckBox221.
                                    If Values(4).Length > 4 Then
                                        CheckBox216.Checked = ToBool(Values(4).Substring(0, 1))
                                        CheckBox217.Checked = ToBool(Values(4).Substring(1, 1))
                                        CheckBox218.Checked = ToBool(Values(4).Substring(2, 1))
                                        CheckBox219.Checked = ToBool(Values(4).Substring(3, 1))
                                        CheckBox220.Checked = ToBool(Values(4).Substring(4, 1))
                                        If Values(4).Length > 5 Then CheckBox221.Checked = ToBool(Values(4).Substring(5, 1))
                                    End If
                                End If
                                ' Fields 5 and 6 come after the flag string and are read even when
                                ' that string was too short.
                                If Values.Length > 5 Then CheckBox212.Checked = ToBool(Values(5))
                                If Values.Length > 6 Then CheckBox215.Checked = ToBool(Values(6))

                            Case "SCG"
                                ' Field 1 is a ten-character mask, one character per scan bank,
                                ' and the grid must hold exactly ten rows. Mid is one-based, so
                                ' row Index reads character Index + 1. The Status cell stores the
                                ' negation of each flag.
                                If Values(1).Length > 9 AndAlso DataGridViewScanBanks.Rows.Count = 10 Then
                                    For Index = 0 To 9
                                        DataGridViewScanBanks.Rows(Index).Cells("Status").Value = Not (ToBool(Mid(Values(1), Index + 1, 1)))
                                    Next
                                End If

                            Case "CSP"
                                If Values.Length > 3 Then
                                    ' Field 1 is a one-based bank number, and "3" addresses row 2.
                                    ' AndAlso keeps CInt from running on non-numeric text, and
                                    ' numbers outside 1 to Rows.Count are ignored.
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewSearchBanks.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewSearchBanks.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("LowerFrequency").Value = FormatFreq(Values(2))
                                            DGVRow.Cells("UpperFrequency").Value = FormatFreq(Values(3))
                                            ' The record flag is optional on this model and is
                                            ' applied only when a fifth field is present.
                                            If Values.Length > 4 Then DGVRow.Cells("Record").Value = ToBool(Values(4))
                                        End If
                                    End If
                                End If

                            Case "CSG"
                                ' Same one-character-per-bank mask as SCG, applied to the ten
                                ' search bank rows with inverted sense.
                                If Values(1).Length > 9 AndAlso DataGridViewSearchBanks.Rows.Count = 10 Then
                                    For Index = 0 To 9
                                        DataGridViewSearchBanks.Rows(Index).Cells("Status").Value = Not (ToBool(Mid(Values(1), Index + 1, 1)))
                                    Next
                                End If

                            Case "SLS"
                                If Values.Length > 2 Then
                                    ' Field 1 is a one-based service number mapped to row number -
                                    ' 1, with the same bounds check as CSP.
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewServiceList.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewServiceList.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then DGVRow.Cells("Record").Value = ToBool(Values(2))
                                    End If
                                End If

                            Case "SSG"
                                ' The grid's row count decides how many mask characters are read.
                                ' Row Index takes character Index + 1 and stores its negation in
                                ' Status.
                                For Index = 0 To DataGridViewServiceList.Rows.Count - 1
                                    DataGridViewServiceList.Rows(Index).Cells("Status").Value = Not (ToBool(Mid(Values(1), Index + 1, 1)))
                                Next

                            Case "WXS"
                                ' On this model field 1 feeds CheckBox701 and field 2 feeds
                                ' CheckBox704. The BCD branch uses different positions for the
                                ' same boxes.
                                If Values.Length > 1 Then CheckBox701.Checked = ToBool(Values(1))
                                If Values.Length > 2 Then CheckBox704.Checked = ToBool(Values(2))

                            Case "GLF"
                                ' Each GLF line adds one lockout row holding the formatted
                                ' frequency, so the final row count equals the number of GLF
                                ' lines.
                                DataGridViewLockout.Rows.Add({FormatFreq(Values(1))})

                        End Select
                    End If
                Next

                ' Rows.Add can leave a row selected; clearing the selection leaves none
                ' highlighted, and the label then shows, for example, "Count: 3".
                DataGridViewLockout.ClearSelection()
                Label902.Text = "Count: " & DataGridViewLockout.Rows.Count

            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN

                ' Both the lockout grid (GLF) and the IFX grid (GIE) are filled by appending, so
                ' both start empty.
                DataGridViewLockout.Rows.Clear()
                DataGridViewIFX.Rows.Clear()

                For Each Currentline In Lines

                    Values = Currentline.Split(","c)

                    If Not Values Is Nothing AndAlso Values.Length > 0 Then

                        Select Case Values(0).Trim

                            Case "MDL"
                                If Values.Length > 1 Then TextBox101.Text = Values(1)
                            Case "VER"
                                If Values.Length > 1 Then TextBox102.Text = Values(1)
                            Case "OMS"
                                ' The four text fields are applied only together, which requires
                                ' at least five fields including the tag.
                                If Values.Length > 4 Then
                                    TextBox103.Text = Values(1)
                                    TextBox104.Text = Values(2)
                                    TextBox105.Text = Values(3)
                                    TextBox106.Text = Values(4)
                                End If
                            Case "PRI"
                                If Values.Length > 1 Then ComboBox107.Text = Values(1).Replace("0", "Off").Replace("1", "On").Replace("2", "Plus On").Replace("3", "DND")
                                ' Field 2 goes to ComboBox109 and field 3 goes to ComboBox108.
                                If Values.Length > 2 Then ComboBox109.Text = Values(2)
                                If Values.Length > 3 Then ComboBox108.Text = Values(3)
                            Case "KBP"
                                If Values.Length > 1 Then
                                    ' Same mapping as the handheld branch: "0" becomes "Auto",
                                    ' "99" becomes "Off", and any other value is shown as is.
                                    Select Case Values(1)
                                        Case "0"
                                            ComboBox110.Text = "Auto"
                                        Case "99"
                                            ComboBox110.Text = "Off"
                                        Case Else
                                            ComboBox110.Text = Values(1)
                                    End Select
                                End If
                                If Values.Length > 2 Then CheckBox111.Checked = ToBool(Values(2))
                            Case "BSV"
                                ' Unlike the handheld branch, field 1 here is a flag and the level
                                ' moves to field 2.
                                If Values.Length > 1 Then CheckBox112.Checked = ToBool(Values(1))
                                If Values.Length > 2 Then ComboBox113.Text = Values(2)
                            Case "BLT"
                                ' Field 1 codes become display text, for example "30" becomes "30
                                ' Sec." and "IF" becomes "Infinite". Field 2 is not used, and
                                ' field 3 maps 1/2/3 to Low/Middle/High.
                                If Values.Length > 1 Then ComboBox114Handy.Text = Values(1).Replace("10", "10 Sec.").Replace("30", "30 Sec.").Replace("SQ", "Squelch").Replace("KY", "Keypress").Replace("IF", "Infinite")
                                If Values.Length > 3 Then ComboBox115Handy.Text = Values(3).Replace("1", "Low").Replace("2", "Middle").Replace("3", "High")
                            Case "BKL"
                                ' String.Replace matches exactly regardless of Option Compare
                                ' Text, so only the upper-case codes are converted; "MIDL" becomes
                                ' "Medium" and "+POL" becomes "+ Polarity".
                                If Values.Length > 1 Then ComboBox114Mobile.Text = Values(1).Replace("OFF", "Off").Replace("LOW", "Low").Replace("MIDL", "Medium").Replace("HIGH", "High").Replace("-POL", "- Polarity").Replace("+POL", "+ Polarity")
                                ' Upper-case colour names are converted to title case, for example
                                ' "MAGENTA" becomes "Magenta".
                                If Values.Length > 2 Then ComboBox115Mobile.Text = Values(2).Replace("BLUE", "Blue").Replace("RED", "Red").Replace("MAGENTA", "Magenta").Replace("GREEN", "Green").Replace("CYAN", "Cyan").Replace("YELLOW", "Yellow").Replace("WHITE", "White")
                            Case "CNT"
                                If Values.Length > 1 Then ComboBox116.Text = Values(1)
                            Case "DUD"
                                If Values.Length > 1 Then CheckBox117.Checked = ToBool(Values(1))
                            Case "SCN"
                                If Values.Length > 4 Then CheckBox118.Checked = ToBool(Values(4))
                                If Values.Length > 9 Then CheckBox119.Checked = ToBool(Values(9))
                            Case "SCO"
                                ' Field 1 is not used here. Field 2 only has "AUTO" rewritten, and
                                ' any other value passes through unchanged.
                                If Values.Length > 2 Then ComboBox201_160.Text = Values(2).Replace("AUTO", "Auto")
                                If Values.Length > 3 Then CheckBox202_160.Checked = ToBool(Values(3))
                                If Values.Length > 4 Then ComboBox203_160.Text = Values(4) & " Sec."
                                If Values.Length > 5 Then CheckBox206_160.Checked = ToBool(Values(5))
                                ' Field 6 codes 0/1/2 become "Off", "CTCSS / DCS" and
                                ' "NAC/CC/RAN/Area".
                                If Values.Length > 6 Then ComboBox204_160.Text = Values(6).Replace("0", "Off").Replace("1", "CTCSS / DCS").Replace("2", "NAC/CC/RAN/Area")
                                If Values.Length > 8 Then ComboBox205_160.Text = Values(8) & " ms"
                            Case "BIN"
                                If Values.Length > 2 Then
                                    ' Field 1 is a one-based bank number, and the bank name in
                                    ' field 2 is required before any cell changes.
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewScanBanks.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewScanBanks.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("BankName").Value = Values(2)
                                            If Values.Length > 3 Then DGVRow.Cells("P25Phase2").Value = ToBool(Values(3))
                                            ' Sysid and WACN arrive as decimal text and are stored
                                            ' as upper-case hexadecimal, so "291" becomes "123".
                                            If Values.Length > 4 AndAlso IsNumericStr(Values(4)) Then DGVRow.Cells("Sysid").Value = CInt(Values(4)).ToString("X")
                                            If Values.Length > 5 AndAlso IsNumericStr(Values(5)) Then DGVRow.Cells("WACN").Value = CInt(Values(5)).ToString("X")
                                        End If
                                    End If
                                End If
                            Case "SCG"
                                ' Ten-character bank mask with inverted sense, as in the handheld
                                ' branch.
                                If Values(1).Length > 9 AndAlso DataGridViewScanBanks.Rows.Count = 10 Then
                                    For Index = 0 To 9
                                        DataGridViewScanBanks.Rows(Index).Cells("Status").Value = Not (ToBool(Mid(Values(1), Index + 1, 1)))
                                    Next
                                End If

                            Case "CSP"
                                ' A full search bank line needs eleven fields, and every cell from
                                ' SearchName to D_WAITING is written from it.
                                If Values.Length > 10 Then
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewSearchBanks.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewSearchBanks.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("SearchName").Value = Values(2)
                                            DGVRow.Cells("LowerFrequency").Value = FormatFreq(Values(3))
                                            DGVRow.Cells("UpperFrequency").Value = FormatFreq(Values(4))
                                            ' Longer step codes are replaced before the shorter
                                            ' codes they contain, so "5000" becomes "50K" before
                                            ' the "500" rule could turn it into "5K0". Likewise
                                            ' "1250" becomes "12.5K" and "625" becomes "6.25K".
                                            DGVRow.Cells("Step").Value = Values(5).Replace("AUTO", "Auto").Replace("5000", "50K").Replace("10000", "100K").Replace("1500", "15K").Replace("2500", "25K").Replace("1000", "10K").Replace("1250", "12.5K").Replace("2000", "20K").Replace("500", "5K").Replace("625", "6.25K").Replace("750", "7.5K").Replace("833", "8.33K").Replace("900", "9K").Replace("250", "2.5K").Replace("312", "3.125K")
                                            DGVRow.Cells("Modulation").Value = Values(6).Replace("AUTO", "Auto")
                                            DGVRow.Cells("Att").Value = ToBool(Values(7))
                                            DGVRow.Cells("Delay").Value = Values(8) & " Sec."
                                            DGVRow.Cells("Record").Value = ToBool(Values(9))
                                            DGVRow.Cells("D_WAITING").Value = Values(10) & " ms"
                                        End If
                                    End If
                                End If

                            Case "CSG"
                                If Values(1).Length > 9 AndAlso DataGridViewSearchBanks.Rows.Count = 10 Then
                                    For Index = 0 To 9
                                        DataGridViewSearchBanks.Rows(Index).Cells("Status").Value = Not (ToBool(Mid(Values(1), Index + 1, 1)))
                                    Next
                                End If

                            Case "SLS"
                                ' A service list line needs thirteen fields: the number, the name,
                                ' and ten per-bank values.
                                If Values.Length > 12 Then
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewServiceList.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewServiceList.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("Name").Value = Values(2)
                                            ' Each of the ten bank fields is passed through
                                            ' SLSHelper with True, and the result is stored in the
                                            ' matching Bank cell.
                                            DGVRow.Cells("Bank1").Value = SLSHelper(Values(3), True)
                                            DGVRow.Cells("Bank2").Value = SLSHelper(Values(4), True)
                                            DGVRow.Cells("Bank3").Value = SLSHelper(Values(5), True)
                                            DGVRow.Cells("Bank4").Value = SLSHelper(Values(6), True)
                                            DGVRow.Cells("Bank5").Value = SLSHelper(Values(7), True)
                                            DGVRow.Cells("Bank6").Value = SLSHelper(Values(8), True)
                                            DGVRow.Cells("Bank7").Value = SLSHelper(Values(9), True)
                                            DGVRow.Cells("Bank8").Value = SLSHelper(Values(10), True)
                                            DGVRow.Cells("Bank9").Value = SLSHelper(Values(11), True)
                                            DGVRow.Cells("Bank10").Value = SLSHelper(Values(12), True)
                                        End If
                                    End If
                                End If

                            Case "SSG"
                                ' At least ten mask characters must be present and the grid must
                                ' have exactly fourteen rows. Row Index then reads character Index
                                ' + 1, and Status stores the negated flag.
                                If Values(1).Length > 9 AndAlso DataGridViewServiceList.Rows.Count = 14 Then
                                    For Index = 0 To 13
                                        DataGridViewServiceList.Rows(Index).Cells("Status").Value = Not (ToBool(Mid(Values(1), Index + 1, 1)))
                                    Next
                                End If

                            Case "SHK"
                                ' Fields 1 to 3 hold the three search key assignments; keys beyond
                                ' the grid's row count are skipped.
                                For Index = 0 To 2
                                    If Index < DataGridViewSearchKeys.Rows.Count Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewSearchKeys.Rows(Index)
                                        ' Codes become labels, for example "." becomes "Not
                                        ' Assigned" and "SVC_3" becomes "Service List 3".
                                        If DGVRow IsNot Nothing Then DGVRow.Cells("SearchRange").Value = Values(Index + 1).Replace(".", "Not Assigned").Replace("CTM_SEARCH", "Custom Search").Replace("WX", "Weather Channels").Replace("TONE_OUT", "Tone Out").Replace("B_SCOPE", "Band Scope").Replace("SVC_", "Service List ")
                                    End If
                                Next

                            Case "SSP"
                                If Values.Length > 4 Then
                                    ' Service search numbers are offset by two, so "2" maps to row
                                    ' 0 and "5" maps to row 3; numbers outside that range are
                                    ' ignored.
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 2) < DataGridViewServiceSearch.Rows.Count AndAlso (CInt(Values(1)) - 2) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewServiceSearch.Rows(CInt(Values(1)) - 2)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("Delay").Value = Values(2) & " Sec."
                                            DGVRow.Cells("Att").Value = ToBool(Values(3))
                                            DGVRow.Cells("Record").Value = ToBool(Values(4))
                                            ' The waiting time is optional and is written only
                                            ' when a sixth field exists.
                                            If Values.Length > 5 Then DGVRow.Cells("D_WAITING").Value = Values(5) & " ms"
                                        End If
                                    End If
                                End If

                            Case "PBS"
                                ' Five independent flags, each applied only when its field is
                                ' present.
                                If Values.Length > 1 Then CheckBox601.Checked = ToBool(Values(1))
                                If Values.Length > 2 Then CheckBox602.Checked = ToBool(Values(2))
                                If Values.Length > 3 Then CheckBox603.Checked = ToBool(Values(3))
                                If Values.Length > 4 Then CheckBox604.Checked = ToBool(Values(4))
                                If Values.Length > 5 Then CheckBox605.Checked = ToBool(Values(5))

                            Case "CBS"
                                If Values.Length > 4 Then
                                    ' Custom band numbers are one-based, the same as bank numbers.
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewCustomBands.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewCustomBands.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("LowerFrequency").Value = FormatFreq(Values(2))
                                            DGVRow.Cells("UpperFrequency").Value = FormatFreq(Values(3))
                                            DGVRow.Cells("Status").Value = ToBool(Values(4))
                                        End If
                                    End If
                                End If

                            Case "WXS"
                                ' Each field is checked on its own, so the order of these four
                                ' statements does not affect the result.
                                If Values.Length > 1 Then ComboBox702.Text = Values(1) & " Sec."
                                If Values.Length > 4 Then CheckBox704.Checked = ToBool(Values(4))
                                If Values.Length > 3 Then CheckBox701.Checked = ToBool(Values(3))
                                If Values.Length > 2 Then CheckBox703.Checked = ToBool(Values(2))

                            Case "SGP"
                                ' A SAME group line needs eleven fields: the number, the group
                                ' name, and eight FIPS codes copied as text.
                                If Values.Length > 10 Then
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewFIPS.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewFIPS.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("SAMEGroupName").Value = Values(2)
                                            DGVRow.Cells("FIPS1").Value = Values(3)
                                            DGVRow.Cells("FIPS2").Value = Values(4)
                                            DGVRow.Cells("FIPS3").Value = Values(5)
                                            DGVRow.Cells("FIPS4").Value = Values(6)
                                            DGVRow.Cells("FIPS5").Value = Values(7)
                                            DGVRow.Cells("FIPS6").Value = Values(8)
                                            DGVRow.Cells("FIPS7").Value = Values(9)
                                            DGVRow.Cells("FIPS8").Value = Values(10)
                                        End If
                                    End If
                                End If

                            Case "TON"
                                ' A tone-out line needs seventeen fields. Fields 10, 12 and 13 are
                                ' not shown.
                                If Values.Length > 16 Then
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewFTO.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewFTO.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("ToneOutName").Value = Values(2)
                                            DGVRow.Cells("Frequency").Value = FormatFreq(Values(3))
                                            DGVRow.Cells("Modulation").Value = Values(4).Replace("AUTO", "Auto")
                                            DGVRow.Cells("Att").Value = ToBool(Values(5))
                                            ' Option Compare Text makes this test ignore case, so
                                            ' "inf" also gives "Infinite"; any other value gets "
                                            ' Sec.".
                                            If Values(6) = "INF" Then DGVRow.Cells("Delay").Value = "Infinite" Else DGVRow.Cells("Delay").Value = Values(6) & " Sec."
                                            ' The two alert fields are joined with "|", and a zero
                                            ' in either becomes "Off" or "Auto"; for example
                                            ' "3","0" gives "3|Auto".
                                            DGVRow.Cells("ALT").Value = If(Values(7) = "0", "Off", Values(7)) & "|" & If(Values(8) = "0", "Auto", Values(8))
                                            DGVRow.Cells("ToneAFrequency").Value = FormatToneOutFreq1(Values(9))
                                            DGVRow.Cells("ToneBFrequency").Value = FormatToneOutFreq1(Values(11))
                                            DGVRow.Cells("Record").Value = ToBool(Values(14))
                                            ' The colour and the blink pattern are joined with
                                            ' "|". The blink code maps 3/0/1/2 to Off/On/Slow
                                            ' Blink/Fast Blink, so "RED","1" gives "Red|Slow
                                            ' Blink".
                                            DGVRow.Cells("ALT_COLOR").Value = Values(15).Replace("BLUE", "Blue").Replace("RED", "Red").Replace("MAGENTA", "Magenta").Replace("GREEN", "Green").Replace("CYAN", "Cyan").Replace("YELLOW", "Yellow").Replace("WHITE", "White") & "|" & Values(16).Replace("3", "Off").Replace("0", "On").Replace("1", "Slow Blink").Replace("2", "Fast Blink")
                                        End If
                                    End If
                                End If

                            Case "GLF"
                                ' Appends one lockout row per line, which is why the grid was
                                ' cleared before the loop.
                                DataGridViewLockout.Rows.Add({FormatFreq(Values(1))})

                            Case "DBC"
                                If Values.Length > 3 Then
                                    ' Band default numbers are one-based. The step uses the same
                                    ' longest-first replacement as CSP but has no "AUTO" rule, and
                                    ' the modulation is stored unchanged.
                                    If IsNumericStr(Values(1)) AndAlso (CInt(Values(1)) - 1) < DataGridViewBandDefaults.Rows.Count AndAlso (CInt(Values(1)) - 1) > -1 Then
                                        Dim DGVRow As DataGridViewRow = DataGridViewBandDefaults.Rows(CInt(Values(1)) - 1)
                                        If DGVRow IsNot Nothing Then
                                            DGVRow.Cells("Step").Value = Values(2).Replace("10000", "100K").Replace("5000", "50K").Replace("2500", "25K").Replace("1500", "15K").Replace("1000", "10K").Replace("1250", "12.5K").Replace("2000", "20K").Replace("500", "5K").Replace("625", "6.25K").Replace("750", "7.5K").Replace("833", "8.33K").Replace("900", "9K").Replace("250", "2.5K").Replace("312", "3.125K")
                                            DGVRow.Cells("Modulation").Value = Values(3)
                                        End If
                                    End If
                                End If

                            Case "BSP"
                                If Values.Length > 1 Then TextBox1102.Text = FormatFreq(Values(1))
                                ' This step chain has no 250 or 312 entries, so those codes reach
                                ' the combo as raw numbers.
                                If Values.Length > 2 Then ComboBox1103.Text = Values(2).Replace("10000", "100K").Replace("5000", "50K").Replace("2500", "25K").Replace("1500", "15K").Replace("1000", "10K").Replace("1250", "12.5K").Replace("2000", "20K").Replace("500", "5K").Replace("625", "6.25K").Replace("750", "7.5K").Replace("833", "8.33K").Replace("900", "9K")
                                ' The span drops every "M", so "10M" becomes "10".
                                If Values.Length > 3 Then ComboBox1104.Text = Values(3).Replace("M", String.Empty)
                                If Values.Length > 4 Then CheckBox1105.Checked = ToBool(Values(4))

                            Case "GIE"
                                ' Each GIE line appends one IFX row with the formatted frequency.
                                DataGridViewIFX.Rows.Add({FormatFreq(Values(1))})

                        End Select
                    End If
                Next

                ' Both appended grids end with no selection, and each count label reflects the
                ' rows added by this read.
                DataGridViewLockout.ClearSelection()
                Label902.Text = "Count: " & DataGridViewLockout.Rows.Count
                DataGridViewIFX.ClearSelection()
                Label1202.Text = "Count: " & DataGridViewIFX.Rows.Count

        End Select

    End Sub

End Class
