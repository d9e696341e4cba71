' Turns the settings lines read back from a scanner into values on this form's controls and grids.
' ProcessSettings takes one line per reply, splits it on commas and branches on the leading tag,
' with a separate branch for each family of radio types. Option Compare Text makes the string
' Select Case and the "INF" test case-insensitive, but the String.Replace calls still match
' exactly. Tags that appear more than once overwrite earlier values, except GLF and GIE, which
' append grid rows. Radio types outside the two listed families leave every control unchanged.
Option Compare Text

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ''' <summary>
    ''' Each line is expected as "TAG,field1,field2,...", with fields used by position. For each
    ''' radio family, the grids that only receive appended rows are emptied first, and their count
    ''' labels are refreshed after the loop.
    ''' </summary>
    Private Sub ProcessSettings(Lines As List(Of String))

        Dim Element() As String

        ' Only the two groups of radio types below are handled, and any other type passes through
        ' with nothing read.
        Select Case Main._RadioType

            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT

                ' GLF lines append rows, so the grid is cleared first; without this, reading
                ' settings twice would duplicate every lockout frequency.
                DataGridViewLockout.Rows.Clear()

                For Each Line As String In Lines

                    Element = Line.Split(","c)

                    If Element IsNot Nothing AndAlso Element.Length > 0 Then

                        ' Only the tag is trimmed; every other field is used exactly as split,
                        ' spaces included.
                        Select Case Element(0).Trim
                            Case "MDL" : If Element.Length > 1 Then TextBox101.Text = Element(1)
                            Case "VER" : If Element.Length > 1 Then TextBox102.Text = Element(1)
                            ' The replacements run in sequence, and none of the inserted words
                            ' contain digits, so "2" becomes "Plus On" without later steps
                            ' touching it.
                            Case "PRI" : If Element.Length > 1 Then ComboBox107.Text = Element(1).Replace("0", "Off").Replace("1", "On").Replace("2", "Plus On").Replace("3", "DND")
                            Case "KBP"
                                If Element.Length > 1 Then
                                    ' "0" shows as "Auto" and "99" as "Off"; any other value, such
                                    ' as "5", is shown as given.
                                    Select Case Element(1)
                                        Case "0" : ComboBox110.Text = "Auto"
                                        Case "99" : ComboBox110.Text = "Off"
                                        Case Else : ComboBox110.Text = Element(1)
                                    End Select
                                End If
                                If Element.Length > 2 Then CheckBox111.Checked = ToBool(Element(2))
                            Case "BSV" : If Element.Length > 1 Then ComboBox113.Text = Element(1)
                            Case "BLT" : If Element.Length > 1 Then ComboBox114Handy.Text = Element(1).Replace("AF", "Always Off").Replace("AO", "Always On").Replace("SQ", "Squelch").Replace("KY", "Keypress").Replace("KS", "Key + Squelch")
                            Case "CNT" : If Element.Length > 1 Then ComboBox116.Text = Element(1)
                            ' The number is used directly as a list index, so "3" selects the
                            ' fourth entry of ComboBox120.
                            Case "BPL" : If Element.Length > 1 Then If IsNumericStr(Element(1)) Then ComboBox120.SelectedIndex = CInt(Element(1))
                            ' In a single-line If, everything after Then is conditional, so the
                            ' field-9 check only runs when there are at least five fields.
                            Case "SCN" : If Element.Length > 4 Then CheckBox118.Checked = ToBool(Element(4)) : If Element.Length > 9 Then CheckBox119.Checked = ToBool(Element(9))

                            Case "SCO"
                                ' The UBC126AT reply carries an extra flag at position 3, which
                                ' pushes the CheckBox204_125 value to position 4; the other two
                                ' models send it at position 3.
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT
                                        If Element.Length > 1 Then ComboBox201_125.Text = Element(1) & " Sec."
                                        If Element.Length > 2 Then CheckBox202_125.Checked = ToBool(Element(2))
                                        If Element.Length > 3 Then CheckBox204_125.Checked = ToBool(Element(3))
                                    Case Main.RadioType.UBC126AT
                                        If Element.Length > 1 Then ComboBox201_125.Text = Element(1) & " Sec."
                                        If Element.Length > 2 Then CheckBox202_125.Checked = ToBool(Element(2))
                                        If Element.Length > 3 Then CheckBox203_125.Checked = ToBool(Element(3))
                                        If Element.Length > 4 Then CheckBox204_125.Checked = ToBool(Element(4))
                                End Select

                            Case "CLC"
                                If Element.Length > 1 Then ComboBox211.Text = Element(1).Replace("0", "Off").Replace("1", "CC Pri").Replace("2", "CC DND").Replace("3", "CC Only")
                                If Element.Length > 2 Then CheckBox213.Checked = ToBool(Element(2))
                                If Element.Length > 3 Then CheckBox214.Checked = ToBool(Element(3))
                                If Element.Length > 4 Then
                                    ' Field 4 is a string of per-character flags and needs at
                                    ' least five characters. Characters 0 to 4 drive CheckBox216
                                    ' to CheckBox220, and an optional sixth character drives
                                    ' CheckBox221.
                                    If Element(4).Length > 4 Then
                                        CheckBox216.Checked = ToBool(Element(4).Substring(0, 1))
                                        CheckBox217.Checked = ToBool(Element(4).Substring(1, 1))
                                        CheckBox218.Checked = ToBool(Element(4).Substring(2, 1))
                                        CheckBox219.Checked = ToBool(Element(4).Substring(3, 1))
                                        CheckBox220.Checked = ToBool(Element(4).Substring(4, 1))
                                        If Element(4).Length > 5 Then CheckBox221.Checked = ToBool(Element(4).Substring(5, 1))
                                    End If
                                End If
                                If Element.Length > 5 Then CheckBox212.Checked = ToBool(Element(5))
                                If Element.Length > 6 Then CheckBox215.Checked = ToBool(Element(6))

                            ' Each of the first ten characters maps to the scan bank row with the
                            ' same position. The Status cell shows the inverse of what ToBool
                            ' returns for that character, and the grid must have exactly ten rows.
                            Case "SCG" : If Element(1).Length > 9 AndAlso DataGridViewScanBanks.Rows.Count = 10 Then For i As Integer = 0 To 9 : DataGridViewScanBanks.Rows(i).Cells("Status").Value = Not ToBool(Mid(Element(1), i + 1, 1)) : Next
                            ' The bank number in field 1 is 1-based, so "CSP,3,..." writes row 2,
                            ' and numbers outside 1 to the row count are ignored. The Record flag
                            ' is nested and set only when a fifth field exists.
                            Case "CSP" : If Element.Length > 3 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewSearchBanks.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then Dim R As DataGridViewRow = DataGridViewSearchBanks.Rows(CInt(Element(1)) - 1) : If R IsNot Nothing Then R.Cells("LowerFrequency").Value = FormatFreq(Element(2)) : R.Cells("UpperFrequency").Value = FormatFreq(Element(3)) : If Element.Length > 4 Then R.Cells("Record").Value = ToBool(Element(4))
                            Case "CSG" : If Element(1).Length > 9 AndAlso DataGridViewSearchBanks.Rows.Count = 10 Then For i As Integer = 0 To 9 : DataGridViewSearchBanks.Rows(i).Cells("Status").Value = Not ToBool(Mid(Element(1), i + 1, 1)) : Next

                            ' The same 1-based row mapping applies here: field 1 selects the
                            ' service row, and field 2 sets its Record flag.
                            Case "SLS" : If Element.Length > 2 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewServiceList.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then Dim R As DataGridViewRow = DataGridViewServiceList.Rows(CInt(Element(1)) - 1) : If R IsNot Nothing Then R.Cells("Record").Value = ToBool(Element(2))

                            ' Unlike the other group flags, this loops over however many rows the
                            ' grid has. Mid returns an empty string for positions past the end of
                            ' field 1.
                            Case "SSG"
                                For i As Integer = 0 To DataGridViewServiceList.Rows.Count - 1
                                    DataGridViewServiceList.Rows(i).Cells("Status").Value = Not ToBool(Mid(Element(1), i + 1, 1))
                                Next

                            Case "WXS" : If Element.Length > 1 Then CheckBox701.Checked = ToBool(Element(1))
                                If Element.Length > 2 Then CheckBox704.Checked = ToBool(Element(2))

                            ' Each GLF line adds one row holding its formatted frequency, in the
                            ' order the lines arrive.
                            Case "GLF" : DataGridViewLockout.Rows.Add(FormatFreq(Element(1)))

                        End Select

                    End If

                Next Line

                ' The count is taken after all GLF lines are added, so it reflects only this read
                ' because the grid was cleared before the loop.
                DataGridViewLockout.ClearSelection()
                Label902.Text = "Count: " & DataGridViewLockout.Rows.Count

            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN

                ' Both lockout and IFX rows are only ever appended by GLF and GIE lines, so both
                ' grids start empty.
                DataGridViewLockout.Rows.Clear()
                DataGridViewIFX.Rows.Clear()

                For Each Line As String In Lines

                    Element = Line.Split(","c)

                    If Element IsNot Nothing AndAlso Element.Length > 0 Then

                        Select Case Element(0).Trim
                            Case "MDL" : If Element.Length > 1 Then TextBox101.Text = Element(1)
                            Case "VER" : If Element.Length > 1 Then TextBox102.Text = Element(1)
                            ' All four text boxes are filled only when the line has at least five
                            ' fields; a shorter OMS line changes none of them.
                            Case "OMS" : If Element.Length > 4 Then TextBox103.Text = Element(1) : TextBox104.Text = Element(2) : TextBox105.Text = Element(3) : TextBox106.Text = Element(4)
                            ' The ComboBox109 and ComboBox108 assignments are nested inside the
                            ' first condition, so field 3 is read only when fields 1 and 2 are
                            ' present.
                            Case "PRI" : If Element.Length > 1 Then ComboBox107.Text = Element(1).Replace("0", "Off").Replace("1", "On").Replace("2", "Plus On").Replace("3", "DND") : If Element.Length > 2 Then ComboBox109.Text = Element(2) : If Element.Length > 3 Then ComboBox108.Text = Element(3)
                            Case "KBP" : If Element.Length > 1 Then Select Case Element(1) : Case "0" : ComboBox110.Text = "Auto" : Case "99" : ComboBox110.Text = "Off" : Case Else : ComboBox110.Text = Element(1) : End Select : If Element.Length > 2 Then CheckBox111.Checked = ToBool(Element(2))
                            ' On these models, field 1 is a flag and field 2 is the ComboBox113
                            ' value, shifted by one position from the BC125AT family.
                            Case "BSV" : If Element.Length > 1 Then CheckBox112.Checked = ToBool(Element(1)) : If Element.Length > 2 Then ComboBox113.Text = Element(2)
                            ' Field 2 is skipped; the ComboBox115Handy level comes from field 3,
                            ' where 1, 2 and 3 become Low, Middle and High.
                            Case "BLT" : If Element.Length > 1 Then ComboBox114Handy.Text = Element(1).Replace("10", "10 Sec.").Replace("30", "30 Sec.").Replace("SQ", "Squelch").Replace("KY", "Keypress").Replace("IF", "Infinite") : If Element.Length > 3 Then ComboBox115Handy.Text = Element(3).Replace("1", "Low").Replace("2", "Middle").Replace("3", "High")
                            ' Replacements are applied to the whole string in order, so any
                            ' combination of the listed tokens is rewritten, for example "-POL"
                            ' becomes "- Polarity".
                            Case "BKL" : If Element.Length > 1 Then ComboBox114Mobile.Text = Element(1).Replace("OFF", "Off").Replace("LOW", "Low").Replace("MIDL", "Medium").Replace("HIGH", "High").Replace("-POL", "- Polarity").Replace("+POL", "+ Polarity") : If Element.Length > 2 Then ComboBox115Mobile.Text = Element(2).Replace("BLUE", "Blue").Replace("RED", "Red").Replace("MAGENTA", "Magenta").Replace("GREEN", "Green").Replace("CYAN", "Cyan").Replace("YELLOW", "Yellow").Replace("WHITE", "White")
                            Case "CNT" : If Element.Length > 1 Then ComboBox116.Text = Element(1)
                            Case "DUD" : If Element.Length > 1 Then CheckBox117.Checked = ToBool(Element(1))
                            Case "SCN" : If Element.Length > 4 Then CheckBox118.Checked = ToBool(Element(4)) : If Element.Length > 9 Then CheckBox119.Checked = ToBool(Element(9))
                            ' Field 1 is not used. Field 2 goes to ComboBox201_160 with "AUTO"
                            ' shown as "Auto".
                            Case "SCO" : If Element.Length > 2 Then ComboBox201_160.Text = Element(2).Replace("AUTO", "Auto")
                                If Element.Length > 3 Then CheckBox202_160.Checked = ToBool(Element(3))
                                If Element.Length > 4 Then ComboBox203_160.Text = Element(4) & " Sec."
                                If Element.Length > 5 Then CheckBox206_160.Checked = ToBool(Element(5))
                                ' Field 7 is skipped, and field 8 is suffixed with " ms" for
                                ' ComboBox205_160.
                                If Element.Length > 6 Then ComboBox204_160.Text = Element(6).Replace("0", "Off").Replace("1", "CTCSS / DCS").Replace("2", "NAC/CC/RAN/Area")
                                If Element.Length > 8 Then ComboBox205_160.Text = Element(8) & " ms"

                            Case "BIN"
                                ' Bank numbers are 1-based, so "BIN,1,..." fills row 0. The name
                                ' is written whenever the row exists, and the later fields only
                                ' when present.
                                If Element.Length > 2 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewScanBanks.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then
                                    Dim R As DataGridViewRow = DataGridViewScanBanks.Rows(CInt(Element(1)) - 1)
                                    If R IsNot Nothing Then
                                        R.Cells("BankName").Value = Element(2)
                                        If Element.Length > 3 Then R.Cells("P25Phase2").Value = ToBool(Element(3))
                                        ' SysID and WACN arrive as decimal and are shown in
                                        ' hexadecimal: "291" becomes "123".
                                        If Element.Length > 4 AndAlso IsNumericStr(Element(4)) Then R.Cells("Sysid").Value = CInt(Element(4)).ToString("X")
                                        If Element.Length > 5 AndAlso IsNumericStr(Element(5)) Then R.Cells("WACN").Value = CInt(Element(5)).ToString("X")
                                    End If
                                End If
                            Case "SCG" : If Element(1).Length > 9 AndAlso DataGridViewScanBanks.Rows.Count = 10 Then For i As Integer = 0 To 9 : DataGridViewScanBanks.Rows(i).Cells("Status").Value = Not ToBool(Mid(Element(1), i + 1, 1)) : Next

                            ' All ten fields after the index are required. The step values are
                            ' replaced longest-first, so "5000" becomes "50K"; if "500" were
                            ' replaced earlier, "5000" would become "5K0".
                            Case "CSP" : If Element.Length > 10 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewSearchBanks.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then Dim R As DataGridViewRow = DataGridViewSearchBanks.Rows(CInt(Element(1)) - 1) : If R IsNot Nothing Then R.Cells("SearchName").Value = Element(2) : _
                                    R.Cells("LowerFrequency").Value = FormatFreq(Element(3)) : R.Cells("UpperFrequency").Value = FormatFreq(Element(4)) : R.Cells("Step").Value = Element(5).Replace("AUTO", "Auto").Replace("5000", "50K").Replace("10000", "100K").Replace("1500", "15K").Replace("2500", "25K").Replace("1000", "10K").Replace("1250", "12.5K").Replace("2000", "20K").Replace("500", "5K").Replace("625", "6.25K").Replace("750", "7.5K").Replace("833", "8.33K").Replace("900", "9K").Replace("250", "2.5K").Replace("312", "3.125K") : _
                                    R.Cells("Modulation").Value = Element(6).Replace("AUTO", "Auto") : R.Cells("Att").Value = ToBool(Element(7)) : R.Cells("Delay").Value = Element(8) & " Sec." : R.Cells("Record").Value = ToBool(Element(9)) : R.Cells("D_WAITING").Value = Element(10) & " ms"
                            Case "CSG" : If Element(1).Length > 9 AndAlso DataGridViewSearchBanks.Rows.Count = 10 Then For i As Integer = 0 To 9 : DataGridViewSearchBanks.Rows(i).Cells("Status").Value = Not ToBool(Mid(Element(1), i + 1, 1)) : Next

                            ' Fields 3 to 12 fill Bank1 to Bank10 in order, each through SLSHelper
                            ' with True, and the line needs all thirteen fields.
                            Case "SLS" : If Element.Length > 12 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewServiceList.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then Dim R As DataGridViewRow = DataGridViewServiceList.Rows(CInt(Element(1)) - 1) : If R IsNot Nothing Then R.Cells("Name").Value = Element(2) : _
                                    R.Cells("Bank1").Value = SLSHelper(Element(3), True) : R.Cells("Bank2").Value = SLSHelper(Element(4), True) : R.Cells("Bank3").Value = SLSHelper(Element(5), True) : R.Cells("Bank4").Value = SLSHelper(Element(6), True) : R.Cells("Bank5").Value = SLSHelper(Element(7), True) : R.Cells("Bank6").Value = SLSHelper(Element(8), True) : R.Cells("Bank7").Value = SLSHelper(Element(9), True) : R.Cells("Bank8").Value = SLSHelper(Element(10), True) : R.Cells("Bank9").Value = SLSHelper(Element(11), True) : R.Cells("Bank10").Value = SLSHelper(Element(12), True)
                            ' The service list on these models has fourteen rows. Characters 1 to
                            ' 14 of field 1 map to rows 0 to 13, each as the inverse of ToBool.
                            Case "SSG" : If Element(1).Length > 9 AndAlso DataGridViewServiceList.Rows.Count = 14 Then For i As Integer = 0 To 13 : DataGridViewServiceList.Rows(i).Cells("Status").Value = Not ToBool(Mid(Element(1), i + 1, 1)) : Next

                            Case "SHK"
                                ' Only the first three search-key rows are filled, from fields 1
                                ' to 3. Rows beyond the grid's count are skipped.
                                For i As Integer = 0 To 2
                                    If i < DataGridViewSearchKeys.Rows.Count Then
                                        Dim R As DataGridViewRow = DataGridViewSearchKeys.Rows(i)
                                        ' "." becomes "Not Assigned", and a "SVC_" prefix becomes
                                        ' "Service List ", so "SVC_3" shows as "Service List 3".
                                        If R IsNot Nothing Then R.Cells("SearchRange").Value = Element(i + 1).Replace(".", "Not Assigned").Replace("CTM_SEARCH", "Custom Search").Replace("WX", "Weather Channels").Replace("TONE_OUT", "Tone Out").Replace("B_SCOPE", "Band Scope").Replace("SVC_", "Service List ")
                                    End If
                                Next
                            ' This index is offset by two rather than one, so "SSP,2,..." writes
                            ' row 0, and a value of 1 or less is ignored.
                            Case "SSP" : If Element.Length > 4 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 2) < DataGridViewServiceSearch.Rows.Count AndAlso (CInt(Element(1)) - 2) > -1 Then Dim R As DataGridViewRow = DataGridViewServiceSearch.Rows(CInt(Element(1)) - 2) : If R IsNot Nothing Then R.Cells("Delay").Value = Element(2) & " Sec." : R.Cells("Att").Value = ToBool(Element(3)) : R.Cells("Record").Value = ToBool(Element(4)) : If Element.Length > 5 Then R.Cells("D_WAITING").Value = Element(5) & " ms"
                            Case "PBS" : If Element.Length > 1 Then CheckBox601.Checked = ToBool(Element(1))
                                If Element.Length > 2 Then CheckBox602.Checked = ToBool(Element(2))
                                If Element.Length > 3 Then CheckBox603.Checked = ToBool(Element(3))
                                If Element.Length > 4 Then CheckBox604.Checked = ToBool(Element(4))
                                If Element.Length > 5 Then CheckBox605.Checked = ToBool(Element(5))
                            Case "CBS" : If Element.Length > 4 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewCustomBands.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then Dim R As DataGridViewRow = DataGridViewCustomBands.Rows(CInt(Element(1)) - 1) : If R IsNot Nothing Then R.Cells("LowerFrequency").Value = FormatFreq(Element(2)) : R.Cells("UpperFrequency").Value = FormatFreq(Element(3)) : R.Cells("Status").Value = ToBool(Element(4))
                            Case "WXS" : If Element.Length > 1 Then ComboBox702.Text = Element(1) & " Sec."
                                ' Each flag is checked on its own length test, so the order of
                                ' these assignments does not matter.
                                If Element.Length > 4 Then CheckBox704.Checked = ToBool(Element(4))
                                If Element.Length > 3 Then CheckBox701.Checked = ToBool(Element(3))
                                If Element.Length > 2 Then CheckBox703.Checked = ToBool(Element(2))
                            ' Field 2 is the group name, and fields 3 to 10 fill FIPS1 to FIPS8;
                            ' all eleven fields must be present.
                            Case "SGP" : If Element.Length > 10 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewFIPS.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then Dim R As DataGridViewRow = DataGridViewFIPS.Rows(CInt(Element(1)) - 1) : If R IsNot Nothing Then R.Cells("SAMEGroupName").Value = Element(2) : R.Cells("FIPS1").Value = Element(3) : R.Cells("FIPS2").Value = Element(4) : R.Cells("FIPS3").Value = Element(5) : R.Cells("FIPS4").Value = Element(6) : R.Cells("FIPS5").Value = Element(7) : R.Cells("FIPS6").Value = Element(8) : R.Cells("FIPS7").Value = Element(9) : R.Cells("FIPS8").Value = Element(10)
                            Case "TON"
                                ' At least seventeen fields are needed. Fields 10, 12 and 13 are
                                ' not read.
                                If Element.Length > 16 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewFTO.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then
                                    Dim R As DataGridViewRow = DataGridViewFTO.Rows(CInt(Element(1)) - 1)
                                    If R IsNot Nothing Then
                                        R.Cells("ToneOutName").Value = Element(2)
                                        R.Cells("Frequency").Value = FormatFreq(Element(3))
                                        R.Cells("Modulation").Value = Element(4).Replace("AUTO", "Auto")
                                        R.Cells("Att").Value = ToBool(Element(5))
                                        ' Because of Option Compare Text, "inf" in any case also
                                        ' shows as "Infinite".
                                        If Element(6) = "INF" Then R.Cells("Delay").Value = "Infinite" Else R.Cells("Delay").Value = Element(6) & " Sec."
                                        ' Two fields are joined into one cell: "0" and "0" give
                                        ' "Off|Auto", while "5" and "2" give "5|2".
                                        R.Cells("ALT").Value = If(Element(7) = "0", "Off", Element(7)) & "|" & If(Element(8) = "0", "Auto", Element(8))
                                        R.Cells("ToneAFrequency").Value = FormatToneOutFreq1(Element(9))
                                        R.Cells("ToneBFrequency").Value = FormatToneOutFreq1(Element(11))
                                        R.Cells("Record").Value = ToBool(Element(14))
                                        ' Colour and pattern are joined with "|", so "RED" and "1"
                                        ' give "Red|Slow Blink". Replacing "3" with "Off" first is
                                        ' safe because no later replacement text contains a digit.
                                        R.Cells("ALT_COLOR").Value = Element(15).Replace("BLUE", "Blue").Replace("RED", "Red").Replace("MAGENTA", "Magenta").Replace("GREEN", "Green").Replace("CYAN", "Cyan").Replace("YELLOW", "Yellow").Replace("WHITE", "White") & "|" & Element(16).Replace("3", "Off").Replace("0", "On").Replace("1", "Slow Blink").Replace("2", "Fast Blink")
                                    End If
                                End If
                            Case "GLF" : DataGridViewLockout.Rows.Add(FormatFreq(Element(1)))

                            ' "10000" is replaced before "1000", so it becomes "100K" rather than
                            ' "10K0". Field 3 goes to the Modulation cell unchanged.
                            Case "DBC" : If Element.Length > 3 AndAlso IsNumericStr(Element(1)) AndAlso (CInt(Element(1)) - 1) < DataGridViewBandDefaults.Rows.Count AndAlso (CInt(Element(1)) - 1) > -1 Then Dim R As DataGridViewRow = DataGridViewBandDefaults.Rows(CInt(Element(1)) - 1) : If R IsNot Nothing Then R.Cells("Step").Value = Element(2).Replace("10000", "100K").Replace("5000", "50K").Replace("2500", "25K").Replace("1500", "15K").Replace("1000", "10K").Replace("1250", "12.5K").Replace("2000", "20K").Replace("500", "5K").Replace("625", "6.25K").Replace("750", "7.5K").Replace("833", "8.33K").Replace("900", "9K").Replace("250", "2.5K").Replace("312", "3.125K") : R.Cells("Modulation").Value = Element(3)
                            Case "BSP" : If Element.Length > 1 Then TextBox1102.Text = FormatFreq(Element(1))
                                If Element.Length > 2 Then ComboBox1103.Text = Element(2).Replace("10000", "100K").Replace("5000", "50K").Replace("2500", "25K").Replace("1500", "15K").Replace("1000", "10K").Replace("1250", "12.5K").Replace("2000", "20K").Replace("500", "5K").Replace("625", "6.25K").Replace("750", "7.5K").Replace("833", "8.33K").Replace("900", "9K")
                                ' String.Replace is case-sensitive even under Option Compare Text,
                                ' so only uppercase "M" is removed.
                                If Element.Length > 3 Then ComboBox1104.Text = Element(3).Replace("M", String.Empty)
                                If Element.Length > 4 Then CheckBox1105.Checked = ToBool(Element(4))
                            ' GIE lines build the IFX list the same way GLF lines build the
                            ' lockout list, one row per line.
                            Case "GIE" : DataGridViewIFX.Rows.Add(FormatFreq(Element(1)))

                        End Select

                    End If

                Next Line

                ' Selection is cleared on both grids after filling, and each count label shows the
                ' rows added during this read.
                DataGridViewLockout.ClearSelection()
                Label902.Text = "Count: " & DataGridViewLockout.Rows.Count
                DataGridViewIFX.ClearSelection()
                Label1202.Text = "Count: " & DataGridViewIFX.Rows.Count

        End Select

    End Sub

End Class
