Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class DynamicRadiowide_A
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills the radio-wide settings panel from one raw reply for the model in Main._RadioType; any
    ''' other model leaves every control as it was. Most settings come from fixed line numbers and
    ''' fixed columns, so the radio's line order is part of the contract. Because of Option Compare
    ''' Text, every Select Case and InStr test below ignores letter case. BC250D, BC296D, BC796D and
    ''' BC785D need at least 26 lines, or 36 when trunk mode is 2. BC780XLT needs at least 43. Too
    ''' few lines raise IndexOutOfRangeException partway through, after some controls have already
    ''' been changed.
    ''' </summary>
    Private Sub RS_ProcessDLRW(str1 As String)

        ' Each Case repeats its own cleanup, split and parsing, with nothing shared between
        ' branches. A change to the reply layout must be made in every branch that reads the
        ' affected element. The branches differ mainly in which settings they look up by key
        ' through GetRadioData and which they take from a fixed element and column.
        Select Case Main._RadioType
            ' This model sets no delay, attenuator, tone, chain search or record control, so those
            ' controls keep their earlier values.
            Case Main.RadioType.BC250D
                ' A reply of Nothing throws NullReferenceException at the Replace call, before any
                ' control is touched. An empty reply splits into a single empty element, so the
                ' first read of aRadioWide(1) throws IndexOutOfRangeException, again before
                ' anything has changed.
                Dim aRadioWide As String()
                ' Both replacements run before the split so the fixed line numbers below line up.
                ' Every carriage return followed by "OK" is removed. An "NG" line directly before
                ' an "LT" line is dropped, and the "LT" line stays.
                str1 = str1.Replace(vbCr & "OK", "").Replace(vbCr & "NG" & vbCr & "LT", vbCr & "LT")
                ' Lines must be separated by bare carriage returns. A line feed after each one
                ' would stay at the start of the next line and shift every fixed column read below
                ' by one.
                aRadioWide = str1.Split(vbCr.ToCharArray)

                ' Mid counts from 1, so this is the third character of element 1. For example, if
                ' aRadioWide(1) is "ABD", the character is D and ComboBox11 moves to index 1. A
                ' line shorter than three characters gives an empty string, which matches no Case
                ' and leaves ComboBox11 as it was.
                Select Case Mid(aRadioWide(1), 3, 1)
                    Case "N"
                        ComboBox11.SelectedIndex = 0
                    Case "D"
                        ComboBox11.SelectedIndex = 1
                    Case "F"
                        ComboBox11.SelectedIndex = 2
                End Select

                ' Only N and F are acted on. Any other third character, including the empty result
                ' from a short line, leaves CheckBox1 unchanged. The next two elements feed
                ' CheckBox2 and CheckBox3 by the same rule.
                Select Case Mid(aRadioWide(2), 3, 1)
                    Case "N"
                        CheckBox1.Checked = True
                    Case "F"
                        CheckBox1.Checked = False
                End Select

                Select Case Mid(aRadioWide(3), 3, 1)
                    Case "N"
                        CheckBox2.Checked = True
                    Case "F"
                        CheckBox2.Checked = False
                End Select

                ' Elements 0 through 7 each feed a separate control in this branch. Element 5 is
                ' read later for Label23 and element 6 for the trunk labels.
                Select Case Mid(aRadioWide(4), 3, 1)
                    Case "N"
                        CheckBox3.Checked = True
                    Case "F"
                        CheckBox3.Checked = False
                End Select

                ' GetRadioData gets the whole cleaned reply and a key instead of a line number, so
                ' this value does not depend on line position. The text must match including the "
                ' bps" suffix. Each index must follow the item order of ComboBox12 for this model:
                ' five entries, with OFF last. A SelectedIndex past the end of the list throws
                ' ArgumentOutOfRangeException.
                Select Case GetRadioData(str1, "SPEED", 3)
                    ' A result that matches none of these five texts leaves ComboBox12's selection
                    ' as it was. That includes an empty result.
                    Case "19200 bps" : ComboBox12.SelectedIndex = 0
                    Case "9600 bps" : ComboBox12.SelectedIndex = 1
                    Case "4800 bps" : ComboBox12.SelectedIndex = 2
                    Case "2400 bps" : ComboBox12.SelectedIndex = 3
                    Case "OFF" : ComboBox12.SelectedIndex = 4
                End Select
                ' ON and OFF are matched against the whole result. An empty or unexpected result
                ' leaves CheckBox4 unchanged instead of clearing it.
                Select Case GetRadioData(str1, "DATA SKIP", 3)
                    Case "ON"
                        CheckBox4.Checked = True
                    Case "OFF"
                        CheckBox4.Checked = False
                End Select
                ' SQ MODE is passed with 4 while the neighbouring keys pass 3. Each key keeps its
                ' own third argument when it is copied into another branch, and the same values
                ' appear in every keyed branch.
                Select Case GetRadioData(str1, "SQ MODE", 4)
                    Case "CSQ"
                        ComboBox13.SelectedIndex = 0
                    Case "TONE SQ"
                        ComboBox13.SelectedIndex = 1
                    Case "TONE SEARCH"
                        ComboBox13.SelectedIndex = 2
                End Select

                ' Element 0 is the first line of the reply, and here its third character uses A, N
                ' and F. A takes index 0, so N selects index 1 here, unlike the N/D/F setting for
                ' ComboBox11, where N is index 0.
                Select Case Mid(aRadioWide(0), 3, 1)
                    Case "A"
                        ComboBox14.SelectedIndex = 0
                    Case "N"
                        ComboBox14.SelectedIndex = 1
                    Case "F"
                        ComboBox14.SelectedIndex = 2
                End Select

                ' Element 25 lies after the two fixed group lines (23 and 24) and before the
                ' trunk-mode group lines, which start at element 26. This read therefore never
                ' overlaps the loop below.
                Select Case Mid(aRadioWide(25), 3, 1)
                    Case "N"
                        CheckBox20.Checked = True
                    Case "F"
                        CheckBox20.Checked = False
                End Select

                ' The result is kept in a local before the Select. An unmatched result leaves
                ' CheckBox6 as it was, the same as for the other ON/OFF keys.
                Dim Loc_wa As String = GetRadioData(str1, "WEATHER ALERT", 3)
                Select Case Loc_wa
                    Case "ON"
                        CheckBox6.Checked = True
                    Case "OFF"
                        CheckBox6.Checked = False
                End Select


                ' Element 7 is the last one-character setting before the fifteen fixed-column
                ' fields that follow.
                Select Case Mid(aRadioWide(7), 3, 1)
                    Case "N"
                        CheckBox9.Checked = True
                    Case "F"
                        CheckBox9.Checked = False
                End Select

                ' Elements 8 to 22 fill TextBox61 to TextBox75 in order, so each box number is the
                ' element index plus 53. Mid takes characters 9 to 14. A field of exactly six
                ' dashes becomes an empty box, while a partly dashed field such as "12----" is
                ' kept as it is. A 10-character line yields only characters 9 and 10, and a line
                ' shorter than 9 characters gives an empty box.
                TextBox61.Text = Mid(aRadioWide(8), 9, 6).Replace("------", "")
                TextBox62.Text = Mid(aRadioWide(9), 9, 6).Replace("------", "")
                TextBox63.Text = Mid(aRadioWide(10), 9, 6).Replace("------", "")
                TextBox64.Text = Mid(aRadioWide(11), 9, 6).Replace("------", "")
                TextBox65.Text = Mid(aRadioWide(12), 9, 6).Replace("------", "")
                TextBox66.Text = Mid(aRadioWide(13), 9, 6).Replace("------", "")
                TextBox67.Text = Mid(aRadioWide(14), 9, 6).Replace("------", "")
                TextBox68.Text = Mid(aRadioWide(15), 9, 6).Replace("------", "")
                TextBox69.Text = Mid(aRadioWide(16), 9, 6).Replace("------", "")
                TextBox70.Text = Mid(aRadioWide(17), 9, 6).Replace("------", "")
                TextBox71.Text = Mid(aRadioWide(18), 9, 6).Replace("------", "")
                TextBox72.Text = Mid(aRadioWide(19), 9, 6).Replace("------", "")
                TextBox73.Text = Mid(aRadioWide(20), 9, 6).Replace("------", "")
                TextBox74.Text = Mid(aRadioWide(21), 9, 6).Replace("------", "")
                ' TextBox75 is the last of the fifteen fields. The next element, 23, is the first
                ' group line and is searched from column 4 instead.
                TextBox75.Text = Mid(aRadioWide(22), 9, 6).Replace("------", "")

                '1
                Dim dummy As String = String.Empty
                ' Everything from the fourth character on is searched, so any A to J in the tail
                ' counts, in any order, and repeats change nothing. For example, a tail of "ACJ"
                ' checks cb(0), cb(2) and cb(9) and clears the other seven. A line of three
                ' characters or fewer gives an empty string and clears all ten. Every box in the
                ' group is written each time, so no state from an earlier read survives.
                dummy = Mid(aRadioWide(23), 4)
                If InStr(dummy, "A") > 0 Then cb(0).Checked = True Else cb(0).Checked = False
                If InStr(dummy, "B") > 0 Then cb(1).Checked = True Else cb(1).Checked = False
                If InStr(dummy, "C") > 0 Then cb(2).Checked = True Else cb(2).Checked = False
                If InStr(dummy, "D") > 0 Then cb(3).Checked = True Else cb(3).Checked = False
                If InStr(dummy, "E") > 0 Then cb(4).Checked = True Else cb(4).Checked = False
                If InStr(dummy, "F") > 0 Then cb(5).Checked = True Else cb(5).Checked = False
                If InStr(dummy, "G") > 0 Then cb(6).Checked = True Else cb(6).Checked = False
                If InStr(dummy, "H") > 0 Then cb(7).Checked = True Else cb(7).Checked = False
                If InStr(dummy, "I") > 0 Then cb(8).Checked = True Else cb(8).Checked = False
                If InStr(dummy, "J") > 0 Then cb(9).Checked = True Else cb(9).Checked = False

                '2
                dummy = String.Empty
                ' The second group line fills cb(10) to cb(19) by the same letter test. Every call
                ' that gets this far rewrites the first twenty entries of cb for this model.
                dummy = Mid(aRadioWide(24), 4)
                If InStr(dummy, "A") > 0 Then cb(10).Checked = True Else cb(10).Checked = False
                If InStr(dummy, "B") > 0 Then cb(11).Checked = True Else cb(11).Checked = False
                If InStr(dummy, "C") > 0 Then cb(12).Checked = True Else cb(12).Checked = False
                If InStr(dummy, "D") > 0 Then cb(13).Checked = True Else cb(13).Checked = False
                If InStr(dummy, "E") > 0 Then cb(14).Checked = True Else cb(14).Checked = False
                If InStr(dummy, "F") > 0 Then cb(15).Checked = True Else cb(15).Checked = False
                If InStr(dummy, "G") > 0 Then cb(16).Checked = True Else cb(16).Checked = False
                If InStr(dummy, "H") > 0 Then cb(17).Checked = True Else cb(17).Checked = False
                If InStr(dummy, "I") > 0 Then cb(18).Checked = True Else cb(18).Checked = False
                If InStr(dummy, "J") > 0 Then cb(19).Checked = True Else cb(19).Checked = False

                ' Only trunk mode 2 reads the ten extra group lines. For any other value, cb(20)
                ' onward keep their previous state.
                If RS_IsTrunkMode_A() = 2 Then
                    ' i starts at 2, so the first index written is cb(20), directly after the two
                    ' fixed groups. Element i + 24 feeds cb(i * 10) to cb(i * 10 + 9). For
                    ' example, i = 2 reads element 26 into cb(20) to cb(29), and i = 11 reads
                    ' element 35 into cb(110) to cb(119). cb therefore needs at least 120 entries
                    ' in this mode.
                    For i = 2 To 11
                        dummy = String.Empty
                        ' These lines are searched from column 9, not column 4 as for the two
                        ' fixed group lines. Any A to J among the first eight characters is
                        ' ignored here.
                        dummy = Mid(aRadioWide(i + 24), 9)
                        If InStr(dummy, "A") > 0 Then cb(i * 10 + 0).Checked = True Else cb(i * 10 + 0).Checked = False
                        If InStr(dummy, "B") > 0 Then cb(i * 10 + 1).Checked = True Else cb(i * 10 + 1).Checked = False
                        If InStr(dummy, "C") > 0 Then cb(i * 10 + 2).Checked = True Else cb(i * 10 + 2).Checked = False
                        If InStr(dummy, "D") > 0 Then cb(i * 10 + 3).Checked = True Else cb(i * 10 + 3).Checked = False
                        If InStr(dummy, "E") > 0 Then cb(i * 10 + 4).Checked = True Else cb(i * 10 + 4).Checked = False
                        If InStr(dummy, "F") > 0 Then cb(i * 10 + 5).Checked = True Else cb(i * 10 + 5).Checked = False
                        If InStr(dummy, "G") > 0 Then cb(i * 10 + 6).Checked = True Else cb(i * 10 + 6).Checked = False
                        If InStr(dummy, "H") > 0 Then cb(i * 10 + 7).Checked = True Else cb(i * 10 + 7).Checked = False
                        If InStr(dummy, "I") > 0 Then cb(i * 10 + 8).Checked = True Else cb(i * 10 + 8).Checked = False
                        If InStr(dummy, "J") > 0 Then cb(i * 10 + 9).Checked = True Else cb(i * 10 + 9).Checked = False
                    Next
                End If
                ' Element 6 is split on commas, giving one more field than there are commas. A
                ' line with fewer than two commas makes aTrunk(1) or aTrunk(2) throw
                ' IndexOutOfRangeException, and by then Label23 has already been set.
                Dim aTrunk As String()
                aTrunk = aRadioWide(6).Split(",")

                ' Label23 shows characters 3 to 6 of element 5, or fewer if the line is shorter.
                Label23.Text = Mid(aRadioWide(5), 3, 4)
                ' For a trunk line "X,AB,CD", Label24 shows "AB" and Label25 shows "CD". Field 0
                ' and any fields after the third are ignored.
                Label24.Text = aTrunk(1)
                Label25.Text = aTrunk(2)

            ' BC296D reads the same fixed elements and columns as BC250D, including the trunk-mode
            ' group lines from element 26. On top of those, it reads keyed delay, attenuator, tone
            ' and chain search settings.
            Case Main.RadioType.BC296D
                Dim aRadioWide As String()
                ' This is the same cleanup and split as in the BC250D branch. Reassigning str1
                ' here means the keyed reads below search the cleaned text.
                str1 = str1.Replace(vbCr & "OK", "").Replace(vbCr & "NG" & vbCr & "LT", vbCr & "LT")
                aRadioWide = str1.Split(vbCr.ToCharArray)

                Select Case Mid(aRadioWide(1), 3, 1)
                    Case "N"
                        ComboBox11.SelectedIndex = 0
                    Case "D"
                        ComboBox11.SelectedIndex = 1
                    Case "F"
                        ComboBox11.SelectedIndex = 2
                End Select

                Select Case Mid(aRadioWide(2), 3, 1)
                    Case "N"
                        CheckBox1.Checked = True
                    Case "F"
                        CheckBox1.Checked = False
                End Select

                Select Case Mid(aRadioWide(3), 3, 1)
                    Case "N"
                        CheckBox2.Checked = True
                    Case "F"
                        CheckBox2.Checked = False
                End Select

                Select Case Mid(aRadioWide(4), 3, 1)
                    Case "N"
                        CheckBox3.Checked = True
                    Case "F"
                        CheckBox3.Checked = False
                End Select

                ' This model offers seven speeds, so ComboBox12 needs at least seven items in this
                ' order. The same text maps to a different index than for BC250D: "9600 bps" is 3
                ' here and 1 there.
                Select Case GetRadioData(str1, "SPEED", 3)
                    ' 57600 bps and 38400 bps take the first two indexes. That is why every lower
                    ' speed sits two places later than in the BC250D mapping, and why OFF is index
                    ' 6.
                    Case "57600 bps" : ComboBox12.SelectedIndex = 0
                    Case "38400 bps" : ComboBox12.SelectedIndex = 1
                    Case "19200 bps" : ComboBox12.SelectedIndex = 2
                    Case "9600 bps" : ComboBox12.SelectedIndex = 3
                    Case "4800 bps" : ComboBox12.SelectedIndex = 4
                    Case "2400 bps" : ComboBox12.SelectedIndex = 5
                    Case "OFF" : ComboBox12.SelectedIndex = 6
                End Select
                Select Case GetRadioData(str1, "DATA SKIP", 3)
                    Case "ON"
                        CheckBox4.Checked = True
                    Case "OFF"
                        CheckBox4.Checked = False
                End Select
                Select Case GetRadioData(str1, "SQ MODE", 4)
                    Case "CSQ"
                        ComboBox13.SelectedIndex = 0
                    Case "TONE SQ"
                        ComboBox13.SelectedIndex = 1
                    Case "TONE SEARCH"
                        ComboBox13.SelectedIndex = 2
                End Select

                Select Case Mid(aRadioWide(0), 3, 1)
                    Case "A"
                        ComboBox14.SelectedIndex = 0
                    Case "N"
                        ComboBox14.SelectedIndex = 1
                    Case "F"
                        ComboBox14.SelectedIndex = 2
                End Select

                ' Element 25 feeds CheckBox20, the same position as in the BC250D branch. The
                ' trunk-mode loop below again starts at element 26.
                Select Case Mid(aRadioWide(25), 3, 1)
                    Case "N"
                        CheckBox20.Checked = True
                    Case "F"
                        CheckBox20.Checked = False
                End Select

                ' ON selects index 1. Because the Case Else below covers every other result, this
                ' branch writes ComboBox15 on every call.
                Select Case GetRadioData(str1, "DELAY", 3)
                    Case "ON"
                        ComboBox15.SelectedIndex = 1
                    ' Unlike the other settings, any reply other than "ON" resets this combo to
                    ' index 0 instead of leaving it alone. That includes a missing DELAY entry.
                    Case Else
                        ComboBox15.SelectedIndex = 0
                End Select

                ' An unmatched ATTENUATOR result leaves CheckBox10 alone, which is the opposite of
                ' the DELAY rule just above.
                Select Case GetRadioData(str1, "ATTENUATOR", 3)
                    Case "ON"
                        CheckBox10.Checked = True
                    Case "OFF"
                        CheckBox10.Checked = False
                End Select

                ' ComboBox16 takes the tone type as 0 for OFF, 1 for CTCSS and 2 for DCS, and
                ' ComboBox17's list is rebuilt to match. OFF leaves ComboBox17 empty with nothing
                ' selected. A result that matches none of the three leaves both combos and
                ' ComboBox17's current list untouched.
                Select Case GetRadioData(str1, "TONE DATA", 3)
                    Case "OFF"
                        ComboBox16.SelectedIndex = 0
                        ComboBox17.Items.Clear()
                    Case "CTCSS"
                        ComboBox16.SelectedIndex = 1
                        ComboBox17.Items.Clear()
                        ' The list is cleared and reloaded before SelectedItem is set, because
                        ' SelectedItem can only pick an entry already in Items. Clearing first
                        ' also keeps repeated reads from stacking duplicate entries.
                        ComboBox17.Items.AddRange(AddToneDataCTCSS_A())
                        ' SelectedItem is matched against the entries just added, so the unit
                        ' suffix is removed first. String.Replace is case-sensitive and is not
                        ' affected by Option Compare Text, so only "Hz" spelled exactly that way
                        ' is removed.
                        ComboBox17.SelectedItem = GetRadioData(str1, "[CTCSS", 1).Replace("Hz", "")
                    ' The DCS entries replace the CTCSS entries entirely, because Items is cleared
                    ' before they are added.
                    Case "DCS"
                        ComboBox16.SelectedIndex = 2
                        ComboBox17.Items.Clear()
                        ComboBox17.Items.AddRange(AddToneDataDCS_A())
                        ' The DCS value is used as returned, with no suffix removed. Items was
                        ' just cleared and reloaded, so a value that equals no entry leaves
                        ' ComboBox17 with nothing selected.
                        ComboBox17.SelectedItem = GetRadioData(str1, "[DCS", 2)
                End Select

                ' CheckBox19 is set only here and in the BC796D/BC785D branch.
                Select Case GetRadioData(str1, "CHAIN SEARCH", 3)
                    Case "ON"
                        CheckBox19.Checked = True
                    Case "OFF"
                        CheckBox19.Checked = False
                End Select

                ' Here, as in BC250D, weather alert is looked up by key. The BC780XLT branch
                ' instead reads it from a fixed element.
                Dim Loc_wa As String = GetRadioData(str1, "WEATHER ALERT", 3)
                Select Case Loc_wa
                    Case "ON"
                        CheckBox6.Checked = True
                    Case "OFF"
                        CheckBox6.Checked = False
                End Select

                Select Case Mid(aRadioWide(7), 3, 1)
                    Case "N"
                        CheckBox9.Checked = True
                    Case "F"
                        CheckBox9.Checked = False
                End Select

                ' The fifteen fixed fields and both group lines use the same elements and columns
                ' as in the BC250D branch. A layout change there applies here too.
                TextBox61.Text = Mid(aRadioWide(8), 9, 6).Replace("------", "")
                TextBox62.Text = Mid(aRadioWide(9), 9, 6).Replace("------", "")
                TextBox63.Text = Mid(aRadioWide(10), 9, 6).Replace("------", "")
                TextBox64.Text = Mid(aRadioWide(11), 9, 6).Replace("------", "")
                TextBox65.Text = Mid(aRadioWide(12), 9, 6).Replace("------", "")
                TextBox66.Text = Mid(aRadioWide(13), 9, 6).Replace("------", "")
                TextBox67.Text = Mid(aRadioWide(14), 9, 6).Replace("------", "")
                TextBox68.Text = Mid(aRadioWide(15), 9, 6).Replace("------", "")
                TextBox69.Text = Mid(aRadioWide(16), 9, 6).Replace("------", "")
                TextBox70.Text = Mid(aRadioWide(17), 9, 6).Replace("------", "")
                TextBox71.Text = Mid(aRadioWide(18), 9, 6).Replace("------", "")
                TextBox72.Text = Mid(aRadioWide(19), 9, 6).Replace("------", "")
                TextBox73.Text = Mid(aRadioWide(20), 9, 6).Replace("------", "")
                TextBox74.Text = Mid(aRadioWide(21), 9, 6).Replace("------", "")
                TextBox75.Text = Mid(aRadioWide(22), 9, 6).Replace("------", "")

                '1
                Dim dummy As String = String.Empty
                dummy = Mid(aRadioWide(23), 4)
                If InStr(dummy, "A") > 0 Then cb(0).Checked = True Else cb(0).Checked = False
                If InStr(dummy, "B") > 0 Then cb(1).Checked = True Else cb(1).Checked = False
                If InStr(dummy, "C") > 0 Then cb(2).Checked = True Else cb(2).Checked = False
                If InStr(dummy, "D") > 0 Then cb(3).Checked = True Else cb(3).Checked = False
                If InStr(dummy, "E") > 0 Then cb(4).Checked = True Else cb(4).Checked = False
                If InStr(dummy, "F") > 0 Then cb(5).Checked = True Else cb(5).Checked = False
                If InStr(dummy, "G") > 0 Then cb(6).Checked = True Else cb(6).Checked = False
                If InStr(dummy, "H") > 0 Then cb(7).Checked = True Else cb(7).Checked = False
                If InStr(dummy, "I") > 0 Then cb(8).Checked = True Else cb(8).Checked = False
                If InStr(dummy, "J") > 0 Then cb(9).Checked = True Else cb(9).Checked = False

                '2
                dummy = String.Empty
                dummy = Mid(aRadioWide(24), 4)
                If InStr(dummy, "A") > 0 Then cb(10).Checked = True Else cb(10).Checked = False
                If InStr(dummy, "B") > 0 Then cb(11).Checked = True Else cb(11).Checked = False
                If InStr(dummy, "C") > 0 Then cb(12).Checked = True Else cb(12).Checked = False
                If InStr(dummy, "D") > 0 Then cb(13).Checked = True Else cb(13).Checked = False
                If InStr(dummy, "E") > 0 Then cb(14).Checked = True Else cb(14).Checked = False
                If InStr(dummy, "F") > 0 Then cb(15).Checked = True Else cb(15).Checked = False
                If InStr(dummy, "G") > 0 Then cb(16).Checked = True Else cb(16).Checked = False
                If InStr(dummy, "H") > 0 Then cb(17).Checked = True Else cb(17).Checked = False
                If InStr(dummy, "I") > 0 Then cb(18).Checked = True Else cb(18).Checked = False
                If InStr(dummy, "J") > 0 Then cb(19).Checked = True Else cb(19).Checked = False

                ' In trunk mode 2 the extra group lines start at element 26 here, the same as in
                ' BC250D.
                If RS_IsTrunkMode_A() = 2 Then
                    For i = 2 To 11
                        dummy = String.Empty
                        dummy = Mid(aRadioWide(i + 24), 9)
                        If InStr(dummy, "A") > 0 Then cb(i * 10 + 0).Checked = True Else cb(i * 10 + 0).Checked = False
                        If InStr(dummy, "B") > 0 Then cb(i * 10 + 1).Checked = True Else cb(i * 10 + 1).Checked = False
                        If InStr(dummy, "C") > 0 Then cb(i * 10 + 2).Checked = True Else cb(i * 10 + 2).Checked = False
                        If InStr(dummy, "D") > 0 Then cb(i * 10 + 3).Checked = True Else cb(i * 10 + 3).Checked = False
                        If InStr(dummy, "E") > 0 Then cb(i * 10 + 4).Checked = True Else cb(i * 10 + 4).Checked = False
                        If InStr(dummy, "F") > 0 Then cb(i * 10 + 5).Checked = True Else cb(i * 10 + 5).Checked = False
                        If InStr(dummy, "G") > 0 Then cb(i * 10 + 6).Checked = True Else cb(i * 10 + 6).Checked = False
                        If InStr(dummy, "H") > 0 Then cb(i * 10 + 7).Checked = True Else cb(i * 10 + 7).Checked = False
                        If InStr(dummy, "I") > 0 Then cb(i * 10 + 8).Checked = True Else cb(i * 10 + 8).Checked = False
                        If InStr(dummy, "J") > 0 Then cb(i * 10 + 9).Checked = True Else cb(i * 10 + 9).Checked = False
                    Next
                End If
                Dim aTrunk As String()
                aTrunk = aRadioWide(6).Split(",")

                Label23.Text = Mid(aRadioWide(5), 3, 4)
                Label24.Text = aTrunk(1)
                Label25.Text = aTrunk(2)

            ' BC780XLT takes every setting from a fixed element and column and makes no
            ' GetRadioData call. Weather alert comes from element 34, speed from 35, data skip
            ' from 36, squelch mode from 37, delay from 38, attenuator from 39, tone type from 40,
            ' tone value from 41 and CheckBox5 from 42. CheckBox20 and CheckBox19 are not set for
            ' this model.
            Case Main.RadioType.BC780XLT
                Dim aRadioWide As String()

                ' This is the same cleanup as in the other branches. The split must still produce
                ' the fixed element positions, because every read below depends on them.
                str1 = str1.Replace(vbCr & "OK", "").Replace(vbCr & "NG" & vbCr & "LT", vbCr & "LT")
                aRadioWide = str1.Split(vbCr.ToCharArray)

                Select Case Mid(aRadioWide(1), 3, 1)
                    Case "N"
                        ComboBox11.SelectedIndex = 0
                    Case "D"
                        ComboBox11.SelectedIndex = 1
                    Case "F"
                        ComboBox11.SelectedIndex = 2
                End Select

                Select Case Mid(aRadioWide(2), 3, 1)
                    Case "N"
                        CheckBox1.Checked = True
                    Case "F"
                        CheckBox1.Checked = False
                End Select

                Select Case Mid(aRadioWide(3), 3, 1)
                    Case "N"
                        CheckBox2.Checked = True
                    Case "F"
                        CheckBox2.Checked = False
                End Select

                Select Case Mid(aRadioWide(4), 3, 1)
                    Case "N"
                        CheckBox3.Checked = True
                    Case "F"
                        CheckBox3.Checked = False
                End Select


                ' The Mid call takes five characters from column 10 of element 35 and trims them,
                ' so a field of "9600 " compares as "9600". Only four speeds are recognised, with
                ' no OFF, and indexes 0 to 3 follow the same order as the first four entries of
                ' the BC250D mapping.
                Select Case Mid(aRadioWide(35), 10, 5).Trim
                    Case "19200"
                        ComboBox12.SelectedIndex = 0
                    Case "9600"
                        ComboBox12.SelectedIndex = 1
                    Case "4800"
                        ComboBox12.SelectedIndex = 2
                    Case "2400"
                        ComboBox12.SelectedIndex = 3
                End Select

                ' Data skip is a digit in column 9. 1 checks CheckBox4 and 2 clears it; any other
                ' character leaves it unchanged.
                Select Case Mid(aRadioWide(36), 9, 1)
                    Case "1"
                        CheckBox4.Checked = True
                    Case "2"
                        CheckBox4.Checked = False
                End Select

                ' Digits 1 to 3 select the same indexes the other models use for CSQ, TONE SQ and
                ' TONE SEARCH.
                Select Case Mid(aRadioWide(37), 9, 1)
                    Case "1"
                        ComboBox13.SelectedIndex = 0
                    Case "2"
                        ComboBox13.SelectedIndex = 1
                    Case "3"
                        ComboBox13.SelectedIndex = 2
                End Select

                Select Case Mid(aRadioWide(0), 3, 1)
                    Case "A"
                        ComboBox14.SelectedIndex = 0
                    Case "N"
                        ComboBox14.SelectedIndex = 1
                    Case "F"
                        ComboBox14.SelectedIndex = 2
                End Select

                ' Element 42 is the highest index this branch reads. Its N or F sits at column 12,
                ' not column 3. CheckBox5 is the same box the BC796D/BC785D branch sets from the
                ' RECORD key.
                Select Case Mid(aRadioWide(42), 12, 1)
                    Case "N"
                        CheckBox5.Checked = True
                    Case "F"
                        CheckBox5.Checked = False
                End Select

                ' Digit n selects index n − 1; for example, "4" selects index 3.
                Select Case Mid(aRadioWide(38), 9, 1)
                    ' Digits 1 to 8 give the same indexes the BC796D/BC785D branch gives to the
                    ' matching delay texts, so ComboBox15 needs all eight entries. A 0, a 9 or any
                    ' other character leaves ComboBox15 as it was.
                    Case "1"
                        ComboBox15.SelectedIndex = 0 '"NONE"
                    Case "2"
                        ComboBox15.SelectedIndex = 1 '"1 SECOND"
                    Case "3"
                        ComboBox15.SelectedIndex = 2 '"2 SECONDS"
                    Case "4"
                        ComboBox15.SelectedIndex = 3 '"4 SECONDS"
                    Case "5"
                        ComboBox15.SelectedIndex = 4 '"INFINITE"
                    Case "6"
                        ComboBox15.SelectedIndex = 5 '"-2 SECONDS"
                    Case "7"
                        ComboBox15.SelectedIndex = 6 '"-5 SECONDS"
                    Case "8"
                        ComboBox15.SelectedIndex = 7 '"-10 SECONDS"
                End Select
                ' The attenuator flag also sits at column 12, in element 39.
                Select Case Mid(aRadioWide(39), 12, 1)
                    Case "N"
                        CheckBox10.Checked = True
                    Case "F"
                        CheckBox10.Checked = False
                End Select

                ' The digit order does not follow the list order: "3" gives index 0, "1" index 1
                ' and "2" index 2. This mapping cannot be turned into arithmetic on the digit.
                Select Case Mid(aRadioWide(40), 9, 1)
                    Case "3" '"OFF"
                        ComboBox16.SelectedIndex = 0
                        ComboBox17.Items.Clear()
                    Case "1" '"CTCSS"
                        ComboBox16.SelectedIndex = 1
                        ComboBox17.Items.Clear()
                        ' Unlike the keyed branches, no value is selected inside these Cases. The
                        ' stored tone is applied once after the Select.
                        ComboBox17.Items.AddRange(AddToneDataCTCSS_A())
                    Case "2" '"DCS"
                        ComboBox16.SelectedIndex = 2
                        ComboBox17.Items.Clear()
                        ComboBox17.Items.AddRange(AddToneDataDCS_A())
                End Select
                ' This line runs whatever the tone type was. It takes characters 6 to 12 of
                ' element 41, drops any "]" and trims, so "  XY]  " becomes "XY". After OFF the
                ' list is empty and nothing gets selected. After an unmatched digit, the value is
                ' looked up in whatever list ComboBox17 already held.
                ComboBox17.SelectedItem = Mid(aRadioWide(41), 6, 7).Replace("]", "").Trim()

                ' Weather alert comes from element 34 at column 3 for this model, not from a key.
                Select Case Mid(aRadioWide(34), 3, 1)
                    Case "N"
                        CheckBox6.Checked = True
                    Case "F"
                        CheckBox6.Checked = False
                End Select

                Select Case Mid(aRadioWide(7), 3, 1)
                    Case "N"
                        CheckBox9.Checked = True
                    Case "F"
                        CheckBox9.Checked = False
                End Select
                ' The fixed fields and the first two group lines use the same elements and columns
                ' as in the other branches.
                TextBox61.Text = Mid(aRadioWide(8), 9, 6).Replace("------", "")
                TextBox62.Text = Mid(aRadioWide(9), 9, 6).Replace("------", "")
                TextBox63.Text = Mid(aRadioWide(10), 9, 6).Replace("------", "")
                TextBox64.Text = Mid(aRadioWide(11), 9, 6).Replace("------", "")
                TextBox65.Text = Mid(aRadioWide(12), 9, 6).Replace("------", "")
                TextBox66.Text = Mid(aRadioWide(13), 9, 6).Replace("------", "")
                TextBox67.Text = Mid(aRadioWide(14), 9, 6).Replace("------", "")
                TextBox68.Text = Mid(aRadioWide(15), 9, 6).Replace("------", "")
                TextBox69.Text = Mid(aRadioWide(16), 9, 6).Replace("------", "")
                TextBox70.Text = Mid(aRadioWide(17), 9, 6).Replace("------", "")
                TextBox71.Text = Mid(aRadioWide(18), 9, 6).Replace("------", "")
                TextBox72.Text = Mid(aRadioWide(19), 9, 6).Replace("------", "")
                TextBox73.Text = Mid(aRadioWide(20), 9, 6).Replace("------", "")
                TextBox74.Text = Mid(aRadioWide(21), 9, 6).Replace("------", "")
                TextBox75.Text = Mid(aRadioWide(22), 9, 6).Replace("------", "")


                '1
                Dim dummy As String = String.Empty
                dummy = Mid(aRadioWide(23), 4)
                If InStr(dummy, "A") > 0 Then cb(0).Checked = True Else cb(0).Checked = False
                If InStr(dummy, "B") > 0 Then cb(1).Checked = True Else cb(1).Checked = False
                If InStr(dummy, "C") > 0 Then cb(2).Checked = True Else cb(2).Checked = False
                If InStr(dummy, "D") > 0 Then cb(3).Checked = True Else cb(3).Checked = False
                If InStr(dummy, "E") > 0 Then cb(4).Checked = True Else cb(4).Checked = False
                If InStr(dummy, "F") > 0 Then cb(5).Checked = True Else cb(5).Checked = False
                If InStr(dummy, "G") > 0 Then cb(6).Checked = True Else cb(6).Checked = False
                If InStr(dummy, "H") > 0 Then cb(7).Checked = True Else cb(7).Checked = False
                If InStr(dummy, "I") > 0 Then cb(8).Checked = True Else cb(8).Checked = False
                If InStr(dummy, "J") > 0 Then cb(9).Checked = True Else cb(9).Checked = False

                '2
                dummy = String.Empty
                dummy = Mid(aRadioWide(24), 4)
                If InStr(dummy, "A") > 0 Then cb(10).Checked = True Else cb(10).Checked = False
                If InStr(dummy, "B") > 0 Then cb(11).Checked = True Else cb(11).Checked = False
                If InStr(dummy, "C") > 0 Then cb(12).Checked = True Else cb(12).Checked = False
                If InStr(dummy, "D") > 0 Then cb(13).Checked = True Else cb(13).Checked = False
                If InStr(dummy, "E") > 0 Then cb(14).Checked = True Else cb(14).Checked = False
                If InStr(dummy, "F") > 0 Then cb(15).Checked = True Else cb(15).Checked = False
                If InStr(dummy, "G") > 0 Then cb(16).Checked = True Else cb(16).Checked = False
                If InStr(dummy, "H") > 0 Then cb(17).Checked = True Else cb(17).Checked = False
                If InStr(dummy, "I") > 0 Then cb(18).Checked = True Else cb(18).Checked = False
                If InStr(dummy, "J") > 0 Then cb(19).Checked = True Else cb(19).Checked = False

                ' In trunk mode 2, this model's extra group lines start one element earlier than
                ' in the other branches.
                If RS_IsTrunkMode_A() = 2 Then
                    For i = 2 To 11
                        dummy = String.Empty
                        ' Element i + 23 runs from 25 at i = 2 to 34 at i = 11, and still fills
                        ' cb(20) to cb(119).
                        dummy = Mid(aRadioWide(i + 23), 9)
                        If InStr(dummy, "A") > 0 Then cb(i * 10 + 0).Checked = True Else cb(i * 10 + 0).Checked = False
                        If InStr(dummy, "B") > 0 Then cb(i * 10 + 1).Checked = True Else cb(i * 10 + 1).Checked = False
                        If InStr(dummy, "C") > 0 Then cb(i * 10 + 2).Checked = True Else cb(i * 10 + 2).Checked = False
                        If InStr(dummy, "D") > 0 Then cb(i * 10 + 3).Checked = True Else cb(i * 10 + 3).Checked = False
                        If InStr(dummy, "E") > 0 Then cb(i * 10 + 4).Checked = True Else cb(i * 10 + 4).Checked = False
                        If InStr(dummy, "F") > 0 Then cb(i * 10 + 5).Checked = True Else cb(i * 10 + 5).Checked = False
                        If InStr(dummy, "G") > 0 Then cb(i * 10 + 6).Checked = True Else cb(i * 10 + 6).Checked = False
                        If InStr(dummy, "H") > 0 Then cb(i * 10 + 7).Checked = True Else cb(i * 10 + 7).Checked = False
                        If InStr(dummy, "I") > 0 Then cb(i * 10 + 8).Checked = True Else cb(i * 10 + 8).Checked = False
                        If InStr(dummy, "J") > 0 Then cb(i * 10 + 9).Checked = True Else cb(i * 10 + 9).Checked = False
                    Next
                End If
                Dim aTrunk As String()
                aTrunk = aRadioWide(6).Split(",")

                ' The trunk labels come from elements 5 and 6, the same as in the other branches,
                ' with the same comma rule for Label24 and Label25.
                Label23.Text = Mid(aRadioWide(5), 3, 4)
                Label24.Text = aTrunk(1)
                Label25.Text = aTrunk(2)


            ' Both models share this branch, so any difference between their replies needs its own
            ' Case.
            Case Main.RadioType.BC796D, Main.RadioType.BC785D
                Dim aRadioWide As String()
                ' This is the same cleanup and split as in the other branches. The keyed reads
                ' below search the reassigned str1.
                str1 = str1.Replace(vbCr & "OK", "").Replace(vbCr & "NG" & vbCr & "LT", vbCr & "LT")
                aRadioWide = str1.Split(vbCr.ToCharArray)

                Select Case Mid(aRadioWide(1), 3, 1)
                    Case "N"
                        ComboBox11.SelectedIndex = 0
                    Case "D"
                        ComboBox11.SelectedIndex = 1
                    Case "F"
                        ComboBox11.SelectedIndex = 2
                End Select

                Select Case Mid(aRadioWide(2), 3, 1)
                    Case "N"
                        CheckBox1.Checked = True
                    Case "F"
                        CheckBox1.Checked = False
                End Select

                Select Case Mid(aRadioWide(3), 3, 1)
                    Case "N"
                        CheckBox2.Checked = True
                    Case "F"
                        CheckBox2.Checked = False
                End Select

                Select Case Mid(aRadioWide(4), 3, 1)
                    Case "N"
                        CheckBox3.Checked = True
                    Case "F"
                        CheckBox3.Checked = False
                End Select

                ' This is the same seven-entry speed mapping as BC296D, so ComboBox12 needs the
                ' same seven items in the same order for these models.
                Select Case GetRadioData(str1, "SPEED", 3)
                    Case "57600 bps" : ComboBox12.SelectedIndex = 0
                    Case "38400 bps" : ComboBox12.SelectedIndex = 1
                    Case "19200 bps" : ComboBox12.SelectedIndex = 2
                    Case "9600 bps" : ComboBox12.SelectedIndex = 3
                    Case "4800 bps" : ComboBox12.SelectedIndex = 4
                    Case "2400 bps" : ComboBox12.SelectedIndex = 5
                    Case "OFF" : ComboBox12.SelectedIndex = 6
                End Select

                Select Case GetRadioData(str1, "DATA SKIP", 3)
                    Case "ON"
                        CheckBox4.Checked = True
                    Case "OFF"
                        CheckBox4.Checked = False
                End Select
                Select Case GetRadioData(str1, "SQ MODE", 4)
                    Case "CSQ"
                        ComboBox13.SelectedIndex = 0
                    Case "TONE SQ"
                        ComboBox13.SelectedIndex = 1
                    Case "TONE SEARCH"
                        ComboBox13.SelectedIndex = 2
                End Select

                Select Case Mid(aRadioWide(0), 3, 1)
                    Case "A"
                        ComboBox14.SelectedIndex = 0
                    Case "N"
                        ComboBox14.SelectedIndex = 1
                    Case "F"
                        ComboBox14.SelectedIndex = 2
                End Select

                ' Element 25 feeds CheckBox20 here as well. The trunk-mode group lines below start
                ' at element 26.
                Select Case Mid(aRadioWide(25), 3, 1)
                    Case "N"
                        CheckBox20.Checked = True
                    Case "F"
                        CheckBox20.Checked = False
                End Select

                ' RECORD drives CheckBox5 by ON/OFF. BC780XLT reads the same box from a fixed
                ' element, and the BC250D and BC296D branches never set it.
                Dim Loc_rec As String = GetRadioData(str1, "RECORD", 3)
                Select Case Loc_rec
                    Case "ON"
                        CheckBox5.Checked = True
                    Case "OFF"
                        CheckBox5.Checked = False
                End Select

                ' Each text maps to its position in ComboBox15. An unknown text leaves the
                ' selection alone, unlike BC296D, where anything but ON resets it to 0.
                Select Case GetRadioData(str1, "DELAY", 3)
                    Case "NONE"
                        ComboBox15.SelectedIndex = 0
                    Case "1 SECOND"
                        ComboBox15.SelectedIndex = 1
                    Case "2 SECONDS"
                        ComboBox15.SelectedIndex = 2
                    Case "4 SECONDS"
                        ComboBox15.SelectedIndex = 3
                    Case "INFINITE"
                        ComboBox15.SelectedIndex = 4
                    Case "-2 SECONDS"
                        ComboBox15.SelectedIndex = 5
                    Case "-5 SECONDS"
                        ComboBox15.SelectedIndex = 6
                    ' The negative delays take indexes 5 to 7, after INFINITE at 4. ComboBox15
                    ' must list all eight entries in exactly this order, or the higher indexes
                    ' throw ArgumentOutOfRangeException.
                    Case "-10 SECONDS"
                        ComboBox15.SelectedIndex = 7
                End Select

                ' An unmatched ATTENUATOR result leaves CheckBox10 unchanged, as in BC296D.
                Select Case GetRadioData(str1, "ATTENUATOR", 3)
                    Case "ON"
                        CheckBox10.Checked = True
                    Case "OFF"
                        CheckBox10.Checked = False
                End Select
                ' Tone handling matches the BC296D branch: ComboBox17's list is rebuilt for the
                ' chosen type before the stored value is selected. CTCSS strips "Hz" first, while
                ' DCS uses the value as returned.
                Select Case GetRadioData(str1, "TONE DATA", 3)
                    Case "OFF"
                        ComboBox16.SelectedIndex = 0
                        ComboBox17.Items.Clear()
                    Case "CTCSS"
                        ComboBox16.SelectedIndex = 1
                        ComboBox17.Items.Clear()
                        ComboBox17.Items.AddRange(AddToneDataCTCSS_A())
                        ComboBox17.SelectedItem = GetRadioData(str1, "[CTCSS", 1).Replace("Hz", "")
                    Case "DCS"
                        ComboBox16.SelectedIndex = 2
                        ComboBox17.Items.Clear()
                        ComboBox17.Items.AddRange(AddToneDataDCS_A())
                        ComboBox17.SelectedItem = GetRadioData(str1, "[DCS", 2)
                End Select

                ' ON and OFF are the only results that change CheckBox19.
                Select Case GetRadioData(str1, "CHAIN SEARCH", 3)
                    Case "ON"
                        CheckBox19.Checked = True
                    Case "OFF"
                        CheckBox19.Checked = False
                End Select

                ' Weather alert is looked up by key, as in BC250D and BC296D, and only ON or OFF
                ' changes CheckBox6.
                Dim Loc_wa As String = GetRadioData(str1, "WEATHER ALERT", 3)
                Select Case Loc_wa
                    Case "ON"
                        CheckBox6.Checked = True
                    Case "OFF"
                        CheckBox6.Checked = False
                End Select


                Select Case Mid(aRadioWide(7), 3, 1)
                    Case "N"
                        CheckBox9.Checked = True
                    Case "F"
                        CheckBox9.Checked = False
                End Select

                ' The fixed fields use the same elements and columns as in the other branches. A
                ' field of six dashes becomes an empty box.
                TextBox61.Text = Mid(aRadioWide(8), 9, 6).Replace("------", "")
                TextBox62.Text = Mid(aRadioWide(9), 9, 6).Replace("------", "")
                TextBox63.Text = Mid(aRadioWide(10), 9, 6).Replace("------", "")
                TextBox64.Text = Mid(aRadioWide(11), 9, 6).Replace("------", "")
                TextBox65.Text = Mid(aRadioWide(12), 9, 6).Replace("------", "")
                TextBox66.Text = Mid(aRadioWide(13), 9, 6).Replace("------", "")
                TextBox67.Text = Mid(aRadioWide(14), 9, 6).Replace("------", "")
                TextBox68.Text = Mid(aRadioWide(15), 9, 6).Replace("------", "")
                TextBox69.Text = Mid(aRadioWide(16), 9, 6).Replace("------", "")
                TextBox70.Text = Mid(aRadioWide(17), 9, 6).Replace("------", "")
                TextBox71.Text = Mid(aRadioWide(18), 9, 6).Replace("------", "")
                TextBox72.Text = Mid(aRadioWide(19), 9, 6).Replace("------", "")
                TextBox73.Text = Mid(aRadioWide(20), 9, 6).Replace("------", "")
                TextBox74.Text = Mid(aRadioWide(21), 9, 6).Replace("------", "")
                TextBox75.Text = Mid(aRadioWide(22), 9, 6).Replace("------", "")

                '1
                Dim dummy As String = String.Empty
                dummy = Mid(aRadioWide(23), 4)
                If InStr(dummy, "A") > 0 Then cb(0).Checked = True Else cb(0).Checked = False
                If InStr(dummy, "B") > 0 Then cb(1).Checked = True Else cb(1).Checked = False
                If InStr(dummy, "C") > 0 Then cb(2).Checked = True Else cb(2).Checked = False
                If InStr(dummy, "D") > 0 Then cb(3).Checked = True Else cb(3).Checked = False
                If InStr(dummy, "E") > 0 Then cb(4).Checked = True Else cb(4).Checked = False
                If InStr(dummy, "F") > 0 Then cb(5).Checked = True Else cb(5).Checked = False
                If InStr(dummy, "G") > 0 Then cb(6).Checked = True Else cb(6).Checked = False
                If InStr(dummy, "H") > 0 Then cb(7).Checked = True Else cb(7).Checked = False
                If InStr(dummy, "I") > 0 Then cb(8).Checked = True Else cb(8).Checked = False
                If InStr(dummy, "J") > 0 Then cb(9).Checked = True Else cb(9).Checked = False

                '2
                dummy = String.Empty
                dummy = Mid(aRadioWide(24), 4)
                If InStr(dummy, "A") > 0 Then cb(10).Checked = True Else cb(10).Checked = False
                If InStr(dummy, "B") > 0 Then cb(11).Checked = True Else cb(11).Checked = False
                If InStr(dummy, "C") > 0 Then cb(12).Checked = True Else cb(12).Checked = False
                If InStr(dummy, "D") > 0 Then cb(13).Checked = True Else cb(13).Checked = False
                If InStr(dummy, "E") > 0 Then cb(14).Checked = True Else cb(14).Checked = False
                If InStr(dummy, "F") > 0 Then cb(15).Checked = True Else cb(15).Checked = False
                If InStr(dummy, "G") > 0 Then cb(16).Checked = True Else cb(16).Checked = False
                If InStr(dummy, "H") > 0 Then cb(17).Checked = True Else cb(17).Checked = False
                If InStr(dummy, "I") > 0 Then cb(18).Checked = True Else cb(18).Checked = False
                If InStr(dummy, "J") > 0 Then cb(19).Checked = True Else cb(19).Checked = False

                ' i + 24 again, so elements 26 to 35 feed cb(20) to cb(119), matching BC250D and
                ' BC296D.
                If RS_IsTrunkMode_A() = 2 Then
                    For i = 2 To 11
                        dummy = String.Empty
                        dummy = Mid(aRadioWide(i + 24), 9)
                        If InStr(dummy, "A") > 0 Then cb(i * 10 + 0).Checked = True Else cb(i * 10 + 0).Checked = False
                        If InStr(dummy, "B") > 0 Then cb(i * 10 + 1).Checked = True Else cb(i * 10 + 1).Checked = False
                        If InStr(dummy, "C") > 0 Then cb(i * 10 + 2).Checked = True Else cb(i * 10 + 2).Checked = False
                        If InStr(dummy, "D") > 0 Then cb(i * 10 + 3).Checked = True Else cb(i * 10 + 3).Checked = False
                        If InStr(dummy, "E") > 0 Then cb(i * 10 + 4).Checked = True Else cb(i * 10 + 4).Checked = False
                        If InStr(dummy, "F") > 0 Then cb(i * 10 + 5).Checked = True Else cb(i * 10 + 5).Checked = False
                        If InStr(dummy, "G") > 0 Then cb(i * 10 + 6).Checked = True Else cb(i * 10 + 6).Checked = False
                        If InStr(dummy, "H") > 0 Then cb(i * 10 + 7).Checked = True Else cb(i * 10 + 7).Checked = False
                        If InStr(dummy, "I") > 0 Then cb(i * 10 + 8).Checked = True Else cb(i * 10 + 8).Checked = False
                        If InStr(dummy, "J") > 0 Then cb(i * 10 + 9).Checked = True Else cb(i * 10 + 9).Checked = False
                    Next
                End If
                ' Element 6 is split on commas for Label24 and Label25, and fewer than two commas
                ' throw after Label23 is set.
                Dim aTrunk As String()
                aTrunk = aRadioWide(6).Split(",")

                Label23.Text = Mid(aRadioWide(5), 3, 4)
                Label24.Text = aTrunk(1)
                Label25.Text = aTrunk(2)
        End Select

    End Sub

End Class
