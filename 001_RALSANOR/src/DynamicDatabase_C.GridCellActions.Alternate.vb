' Runs context-menu commands on the selected cells of one grid column: Cut, Copy, Paste, Fill
' Down, Fill Series, Proper Case, Upper Case and Lower Case. The grid comes from
' ContextMenuStrip2.Tag. The column must match the index held in ToolStripSeparator13.Tag. Cut and
' Copy collect cell values into one CR-separated string and write it to the clipboard after the
' row loop. Paste splits clipboard text on CR and hands the lines to the selected rows from top to
' bottom, checking each line against rules for that column. Option Compare Text makes every = and
' Select Case string test here case-insensitive, while Equals, Contains and StartsWith stay
' case-sensitive.
Option Compare Text
Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    ''' <summary>
    ''' Action picks the command. Because Select Case follows Option Compare Text, "paste" works the
    ''' same as "Paste". An Action matching no Case walks the rows and changes nothing. Cells
    ''' outside ColumnIndex are never read or written, even when they are selected. A cell that
    ''' another step has changed stays changed if a later step throws.
    ''' </summary>
    Private Sub CommonContextMenuItem(ByVal Action As String)
        Try
            ' If the menu Tag is not a MyDataGridView_C, the cast or the first member access
            ' throws. The Catch below then reports it under the Action name.
            Dim Dgv As MyDataGridView_C = CType(ContextMenuStrip2.Tag, MyDataGridView_C)
            ' With no selected cells the method returns at once. Because Exit Sub leaves before
            ' the End Try, FinishEdits at the end is not called on this path.
            If Dgv.SelectedCells.Count - 1 < 0 Then Exit Sub
            ' SelectedCells.Item(0) decides the single column that is worked on. Selected cells in
            ' any other column are ignored by every action.
            Dim ColumnIndex As Integer = Dgv.SelectedCells.Item(0).ColumnIndex 'find out what column was right clicked on
            ' When the stored column index differs from the selection's column, nothing is
            ' changed. The user gets a prompt, and FinishEdits is skipped, as with the
            ' empty-selection exit.
            If CInt(ToolStripSeparator13.Tag) <> ColumnIndex Then 'the column sent in the message box does not agree, need to cancel the operation
                Common_PS_RF.Message(Me, "Move cursor over selected cells column" & Chr(13) & Chr(13) & "Try Again", False)
                Exit Sub
            End If
            ' The selection is known to be non-empty here, so this starting value is always
            ' replaced by the smallest selected row index in ColumnIndex. That top row is the
            ' source for Fill Down and Fill Series, even when it is read-only.
            Dim RowIndex As Integer = 999999999 'find out the top most row that will get pasted, so we can expand that with the datagrids expand feature
            For Each Selectedrow As DataGridViewCell In Dgv.SelectedCells 'if something pasted beyound the datagrids edges with the expand feature
                If Selectedrow.ColumnIndex = ColumnIndex AndAlso Selectedrow.RowIndex < RowIndex Then RowIndex = Selectedrow.RowIndex 'it will fail, so we need this code to catch and correct the problem
            Next
            ' sb stays Nothing unless Cut or Copy appends at least one value. The clipboard write
            ' after the loop depends on that.
            Dim sb As System.Text.StringBuilder = Nothing
            Dim ClipBoardRows As String() = Nothing
            Dim ClipBoardCells As String() = Nothing
            ' ClipBoardRowIdx starts at 0. It is the next clipboard line to use, and it advances
            ' once per writable cell that receives a line and once per read-only selected cell.
            Dim ClipBoardRowIdx As Integer
            Dim MyNewText As String = [String].Empty
            ' -9999999 marks that Fill Series has not yet read its starting text. It is replaced
            ' on the first writable cell, so the top cell is parsed only once per call.
            Dim NameSeries As Integer = -9999999
            Dim NameSeriesValue As String = [String].Empty
            Dim NameSeriesNumbers As String = String.Empty
            ' NumbersStartAt stays -1 when the whole starting text is digits. The prefix
            ' Substring(0, 0) is then empty.
            Dim NumbersStartAt As Integer = -1
            Dim NameSeriesNumberLength As Integer = 0
            If Action = "Paste" Then
                ' Clipboard text is read only for Paste. If the clipboard holds no text format,
                ' ClipBoardRows stays Nothing and writable cells are left untouched.
                Dim ido As IDataObject = Clipboard.GetDataObject() 'Get what type of data is on the clipboard
                If ido.GetDataPresent(DataFormats.Text) Then 'read in the clip board
                    Dim s As String = CStr(ido.GetData(DataFormats.Text))
                    If s.EndsWith(Chr(13)) Then s = s.Remove(s.Length - 1)
                    If s.EndsWith(Chr(10)) Then s = s.Remove(s.Length - 1)
                    If s.EndsWith(Chr(13)) Then s = s.Remove(s.Length - 1)
                    ' CRLF pairs are first folded to CR so one split serves both endings. "a" CR
                    ' LF "b" becomes "a" CR "b" and splits into a and b. Text separated only by LF
                    ' is not split and stays one entry. Tab characters are not split either, so a
                    ' multi-column copy arrives as whole lines.
                    ClipBoardRows = s.Replace(Chr(13) & Chr(10), Chr(13)).Split(Chr(13)) 'split rows into array on carriage return
                End If
            End If
            ' Rows are visited in grid order, not selection order. That lets clipboard lines and
            ' Fill Series numbers run from the top selected row downward, whichever way the user
            ' dragged.
            For RowLoop As Integer = 0 To Dgv.Rows.Count - 1 'spin through each row that may or may not be selected
                If Dgv.SelectedCells.Contains(Dgv.Item(ColumnIndex, RowLoop)) Then 'the cell in the column clicked on is selected
                    Select Case Action 'do the appropriate operation
                        ' Cut skips read-only cells entirely: they are neither put on the
                        ' clipboard nor cleared. Copy, below, does include read-only cells. Each
                        ' writable value is captured before being reset, so the clipboard holds
                        ' the old values.
                        Case "Cut" 'append and clear contents of cell, save entire rows worth as we copy to the clipboard
                            If Not Dgv.Item(ColumnIndex, RowLoop).ReadOnly Then
                                Dim Appendme As String = Convert.ToString(Dgv.Item(ColumnIndex, RowLoop).Value)
                                If sb Is Nothing Then sb = New System.Text.StringBuilder
                                sb.Append(Appendme & Chr(13)) 'CR2LF was replaced with CR earlier in processing before tokens were added
                                ' The Boolean value type is tested before any column name, so a
                                ' Boolean column always resets to False whatever its name. Column
                                ' names below use Equals, which is an exact, case-sensitive match.
                                If Dgv.Columns(ColumnIndex).ValueType.ToString = "System.Boolean" Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = False
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("QuickKey") OrElse Dgv.Columns(ColumnIndex).Name.Equals("NumberTag") Then 'this number does not exist in list skip this entry
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "None"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("IDSearch") Then 'if empties the value it goes to False
                                    Dgv.Item(ColumnIndex, RowLoop).Value = False
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("HoldTime") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "0 Sec."
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("EmergencyAlert") OrElse Dgv.Columns(ColumnIndex).Name.Equals("AlertTone") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Off,Auto"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("EmergencyAlertLight") OrElse Dgv.Columns(ColumnIndex).Name.Equals("AlertLight") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Off,On"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("P25NAC") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "NAC Search"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("EndCode") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Analog"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("DigitalWaitingTime") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "400 ms"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("DigitalThresholdMode") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Auto"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("DigitalThresholdLevel") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "8"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("Filter") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Global"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("ControlChannelType") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "FDMA"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("BandType") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Wide"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("Modulation") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Auto"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("UnitID") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "1"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("Frequency") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "0.000000"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("LCN") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = [String].Empty
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("ColorCode") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Search"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("TGID") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "0"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("AudioType") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "All"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("TDMASlot") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Any"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("ServiceType") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Custom 1"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("Delay") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "2 Sec."
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("VolumeOffset") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "0"
                                ElseIf Dgv.Name = "MyDataGridView_C_TP1_1" AndAlso Dgv.Columns(ColumnIndex).Name.Equals("Record") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "Off"
                                ElseIf (Dgv.Name = "MyDataGridView_C_TP14_1" OrElse Dgv.Name = "MyDataGridView_C_TP15_1" OrElse Dgv.Name = "MyDataGridView_C_TP6_1") AndAlso Dgv.Columns(ColumnIndex).Name.Equals("Record") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "False"
                                ElseIf Dgv.Name = "MyDataGridView_C_TP15_1" AndAlso Dgv.Columns(ColumnIndex).Name.Equals("Attenuator") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = "False"
                                ElseIf Dgv.Columns(ColumnIndex).Name.Equals("AudioType") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = [String].Empty
                                ElseIf Dgv.Columns(ColumnIndex).Name.Contains("Name") Then
                                    Dgv.Item(ColumnIndex, RowLoop).Value = [String].Empty
                                End If
                            End If
                        Case "Copy" 'append cells contents, save the entire row as we copy to the clipboard
                            Dim Appendme As String = Convert.ToString(Dgv.Item(ColumnIndex, RowLoop).Value)
                            If sb Is Nothing Then sb = New System.Text.StringBuilder
                            sb.Append(Appendme & Chr(13)) 'CR2LF was replaced with CR earlier in processing before tokens were added
                        Case "Paste" 'apply contents of special list to clipboard
                            ' Read-only cells take no text but still advance ClipBoardRowIdx in
                            ' the Else branch at the end of this block. Clipboard lines therefore
                            ' stay lined up with grid rows.
                            If Not Dgv.Item(ColumnIndex, RowLoop).ReadOnly Then
                                If ClipBoardRows IsNot Nothing Then 'there is text to paste from clipboard, else simply trying to increase size of datagrid for flagged cell
                                    ' Once the lines run out, the remaining selected cells keep
                                    ' their values and the index stops moving. With more lines
                                    ' than cells, the extra lines are unused.
                                    If ClipBoardRowIdx < ClipBoardRows.Length Then 'as we clear a whole row if a cell is cleared we can exceed the text avialable for paste
                                        If Dgv.Columns(ColumnIndex).ValueType.ToString = "System.Boolean" Then
                                            ' Quotes are stripped and the text is trimmed. Only
                                            ' true, on or 1 give True; any other text, including
                                            ' an empty line, gives False.
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim.ToLower
                                            If MyNewText = "true" OrElse MyNewText = "on" OrElse MyNewText = "1" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = True
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = False
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("QuickKey") OrElse Dgv.Columns(ColumnIndex).Name.Equals("NumberTag") Then 'handles deleting from string until value is found that is a number within range
                                            ' Every non-digit is removed, so the digits that are
                                            ' left are joined. For example, "Key 07" gives "07",
                                            ' and 7 is stored as "7". "1-2" gives "12".
                                            MyNewText = System.Text.RegularExpressions.Regex.Replace(ClipBoardRows(ClipBoardRowIdx), "[^0-9]", [String].Empty)
                                            ' The accepted range is 0 to 99; anything else becomes
                                            ' "None". If IsNumericStr accepts a digit run too long
                                            ' for Integer, CInt throws. The Catch then ends the
                                            ' whole paste, keeping the rows already written.
                                            If Common_PS_RF.IsNumericStr(MyNewText) AndAlso CInt(MyNewText) > -1 AndAlso CInt(MyNewText) < 100 Then 'this handles dupes in the list that are zero length, need to test the string not the zero
                                                Dgv.Item(ColumnIndex, RowLoop).Value = CInt(MyNewText).ToString
                                            Else 'something wrong with string
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "None" 'this number does not exist in list skip this entry
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("IDSearch") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim.ToLower
                                            If MyNewText = "true" OrElse MyNewText = "on" OrElse MyNewText = "1" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = True
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = False
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("HoldTime") Then 'handles deleting from string until value is found that is a number within range
                                            ' HoldTime keeps only digits in the range 0 to 255 and
                                            ' appends " Sec.". Example: "5 Sec." gives "5", which
                                            ' is stored as "5 Sec.". "300" is out of range and
                                            ' stored as "0 Sec.".
                                            MyNewText = System.Text.RegularExpressions.Regex.Replace(ClipBoardRows(ClipBoardRowIdx), "[^0-9]", [String].Empty)
                                            If Common_PS_RF.IsNumericStr(MyNewText) AndAlso CInt(MyNewText) > -1 AndAlso CInt(MyNewText) < 256 Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = CInt(MyNewText).ToString & " Sec."
                                            Else 'something wrong with string
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "0 Sec."
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("EmergencyAlert") OrElse Dgv.Columns(ColumnIndex).Name.Equals("AlertTone") Then 'handles deleting from string until value is found that is a number within range
                                            ' The line must split on the comma into exactly two
                                            ' parts. Anything else, such as "3" or "1,2,3", falls
                                            ' back to "Off,Auto".
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            ClipBoardCells = MyNewText.Split(CChar(","))
                                            If ClipBoardCells.Length = 2 Then 'must have two parts
                                                ClipBoardCells(0) = ClipBoardCells(0).Trim()
                                                ClipBoardCells(1) = ClipBoardCells(1).Trim
                                                ' Each part is checked on its own: the first must be
                                                ' 1 to 9 or it becomes Off, and the second must be 1
                                                ' to 15 or it becomes Auto. Example: " 3, 7" gives
                                                ' "3,7". "0,20" gives "Off,Auto", and "Off,Auto"
                                                ' survives unchanged.
                                                If Not (Common_PS_RF.IsNumericStr(ClipBoardCells(0)) AndAlso CInt(ClipBoardCells(0)) > 0 AndAlso CInt(ClipBoardCells(0)) < 10) Then ClipBoardCells(0) = "Off"
                                                If Not (Common_PS_RF.IsNumericStr(ClipBoardCells(1)) AndAlso CInt(ClipBoardCells(1)) > 0 AndAlso CInt(ClipBoardCells(1)) < 16) Then ClipBoardCells(1) = "Auto"
                                                Dgv.Item(ColumnIndex, RowLoop).Value = ClipBoardCells(0) & "," & ClipBoardCells(1)
                                            Else 'must have two parts
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Off,Auto"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("EmergencyAlertLight") OrElse Dgv.Columns(ColumnIndex).Name.Equals("AlertLight") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            ClipBoardCells = MyNewText.Split(CChar(","))
                                            If ClipBoardCells.Length = 2 Then 'must have two parts
                                                ' Proper case lets lower-case input match the lists
                                                ' below. Example: "red, slow blink" gives "Red,Slow
                                                ' Blink". An unknown colour becomes Off, and an
                                                ' unknown pattern becomes On.
                                                ClipBoardCells(0) = StrConv(ClipBoardCells(0).Trim(), VbStrConv.ProperCase)
                                                ClipBoardCells(1) = StrConv(ClipBoardCells(1).Trim(), VbStrConv.ProperCase)
                                                If Not (ClipBoardCells(0) = "Blue" OrElse ClipBoardCells(0) = "Red" OrElse ClipBoardCells(0) = "Magenta" OrElse ClipBoardCells(0) = "Green" OrElse ClipBoardCells(0) = "Cyan" OrElse ClipBoardCells(0) = "Yellow" OrElse ClipBoardCells(0) = "White") Then ClipBoardCells(0) = "Off"
                                                If Not (ClipBoardCells(1) = "Slow Blink" OrElse ClipBoardCells(1) = "Fast Blink") Then ClipBoardCells(1) = "On"
                                                Dgv.Item(ColumnIndex, RowLoop).Value = ClipBoardCells(0) & "," & ClipBoardCells(1)
                                            Else 'must have two parts
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Off,On"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("P25NAC") Then
                                            ' The literal NAC prefix is removed before the hex
                                            ' check; String.Replace is case-sensitive, so only
                                            ' upper-case NAC is removed. Example: "NAC 293" gives
                                            ' "293". Hex 293 is 659, which is under 4096, so "NAC
                                            ' 293" is stored. The hex text is stored as typed
                                            ' after trimming.
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Replace("NAC", [String].Empty).Trim
                                            If Common_PS_RF.IsNumericHexStr(MyNewText, 10) AndAlso Convert.ToInt32(MyNewText, 16) > -1 AndAlso Convert.ToInt32(MyNewText, 16) < 4096 Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "NAC " & MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "NAC Search"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("EndCode") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            MyNewText = StrConv(MyNewText.Trim, VbStrConv.ProperCase)
                                            ' Only the two alternatives are accepted, after proper
                                            ' casing. Every other line, including "Analog" itself,
                                            ' ends as the default "Analog".
                                            If MyNewText = "Analog+Digital" OrElse MyNewText = "Ignore" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Analog"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("DigitalWaitingTime") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim.ToLower
                                            ' The list holds every accepted value except 400 ms.
                                            ' Because 400 ms is the fallback, pasting it still
                                            ' gives "400 ms". Accepted text is stored lower-cased,
                                            ' as "ms".
                                            If MyNewText = "0 ms" OrElse MyNewText = "100 ms" OrElse MyNewText = "200 ms" OrElse MyNewText = "300 ms" OrElse MyNewText = "500 ms" OrElse MyNewText = "600 ms" OrElse MyNewText = "700 ms" OrElse MyNewText = "800 ms" OrElse MyNewText = "900 ms" OrElse MyNewText = "1000 ms" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "400 ms"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("DigitalThresholdMode") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            MyNewText = StrConv(MyNewText.Trim, VbStrConv.ProperCase)
                                            If MyNewText = "Manual" OrElse MyNewText = "Default" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Auto"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("DigitalThresholdLevel") Then 'handles deleting from string until value is found that is a number within range
                                            MyNewText = System.Text.RegularExpressions.Regex.Replace(ClipBoardRows(ClipBoardRowIdx), "[^0-9]", [String].Empty)
                                            ' The accepted threshold is 5 to 13 after removing
                                            ' non-digits. For example, "Level 10" gives "10",
                                            ' while "4" or "14" gives "8".
                                            If Common_PS_RF.IsNumericStr(MyNewText) AndAlso CInt(MyNewText) > 4 AndAlso CInt(MyNewText) < 14 Then 'this handles dupes in the list that are zero length, need to test the string not the zero
                                                Dgv.Item(ColumnIndex, RowLoop).Value = CInt(MyNewText).ToString
                                            Else 'something wrong with string
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "8"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("Filter") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            MyNewText = StrConv(MyNewText.Trim, VbStrConv.ProperCase)
                                            ' Seven filter values are accepted after proper
                                            ' casing. Anything else, including "Global" itself,
                                            ' gives the default "Global".
                                            If MyNewText = "Normal" OrElse MyNewText = "Invert" OrElse MyNewText = "Auto" OrElse MyNewText = "Wide Normal" OrElse MyNewText = "Wide Invert" OrElse MyNewText = "Wide Auto" OrElse MyNewText = "Off" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Global"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("ControlChannelType") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            MyNewText = MyNewText.Trim.ToUpper
                                            ' Whatever is pasted, this column ends up as FDMA.
                                            ' Both branches write the same text.
                                            If MyNewText = "FDMA" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "FDMA"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("BandType") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            MyNewText = StrConv(MyNewText.Trim, VbStrConv.ProperCase)
                                            ' Only Narrow is kept; every other line gives Wide.
                                            If MyNewText = "Narrow" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Wide"
                                            End If
                                        ElseIf Dgv.Name = "MyDataGridView_C_TP5_1" AndAlso Dgv.Columns(ColumnIndex).Name.Equals("Modulation") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim.ToUpper
                                            If MyNewText = "NFM" OrElse MyNewText = "FM" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Auto"
                                            End If
                                        ElseIf Dgv.Name = "MyDataGridView_C_TP15_1" AndAlso Dgv.Columns(ColumnIndex).Name.Equals("Modulation") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim.ToUpper
                                            If MyNewText = "AM" OrElse MyNewText = "NFM" OrElse MyNewText = "FM" OrElse MyNewText = "WFM" OrElse MyNewText = "FMB" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Auto"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("UnitID") Then
                                            MyNewText = System.Text.RegularExpressions.Regex.Replace(ClipBoardRows(ClipBoardRowIdx), "[^0-9]", [String].Empty)
                                            ' CLng is used because the upper bound, 9,999,999,999,
                                            ' is beyond Integer range. For example, "UID 0012" is
                                            ' stored as "12". An out-of-range or empty result
                                            ' gives "1".
                                            If Common_PS_RF.IsNumericStr(MyNewText) AndAlso CLng(MyNewText) > -1 AndAlso CLng(MyNewText) < 10000000000 Then 'this handles dupes in the list that are zero length, need to test the string not the zero
                                                Dgv.Item(ColumnIndex, RowLoop).Value = CLng(MyNewText).ToString
                                            Else 'something wrong with string
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "1"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("Frequency") Then 'check that commas and periods are supported in this culture
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim
                                            ' The current culture's decimal separator is turned
                                            ' into a dot, because Val only reads dots. Format then
                                            ' gives six decimals. In a dot-decimal culture,
                                            ' "851.0125" becomes "851.012500". Text that Val
                                            ' cannot read becomes 0, which formats as "0.000000".
                                            MyNewText = Format(Val(MyNewText.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")), "0.000000")
                                            ' The decision rests on General.ValidateFrequency. A
                                            ' rejected frequency is stored as "0.000000", the same
                                            ' as the Cut reset.
                                            If General.ValidateFrequency(MyNewText) Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "0.000000"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("LCN") Then
                                            ' LCN accepts 0 to 99999 after removing non-digits.
                                            ' Anything else leaves the cell empty rather than
                                            ' giving a numeric default.
                                            MyNewText = System.Text.RegularExpressions.Regex.Replace(ClipBoardRows(ClipBoardRowIdx), "[^0-9]", [String].Empty)
                                            If Common_PS_RF.IsNumericStr(MyNewText) AndAlso CInt(MyNewText) > -1 AndAlso CInt(MyNewText) < 100000 Then 'this handles dupes in the list that are zero length, need to test the string not the zero
                                                Dgv.Item(ColumnIndex, RowLoop).Value = CInt(MyNewText).ToString
                                            Else 'something wrong with string
                                                Dgv.Item(ColumnIndex, RowLoop).Value = [String].Empty
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("ColorCode") Then
                                            MyNewText = System.Text.RegularExpressions.Regex.Replace(ClipBoardRows(ClipBoardRowIdx), "[^0-9]", [String].Empty)
                                            ' ColorCode accepts 0 to 15 after removing non-digits.
                                            ' For example, "CC 3" gives "3". Anything else gives
                                            ' "Search".
                                            If Common_PS_RF.IsNumericStr(MyNewText) AndAlso CInt(MyNewText) > -1 AndAlso CInt(MyNewText) < 16 Then 'this handles dupes in the list that are zero length, need to test the string not the zero
                                                Dgv.Item(ColumnIndex, RowLoop).Value = CInt(MyNewText).ToString
                                            Else 'something wrong with string
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Search" 'assign something
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("TGID") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim
                                            ' TGID is not validated. Quotes are removed, the text
                                            ' is trimmed, and only the first 10 characters are
                                            ' kept.
                                            Dgv.Item(ColumnIndex, RowLoop).Value = Mid(MyNewText, 1, 10)
                                        ElseIf Dgv.Name = "MyDataGridView_C_TP14_1" AndAlso Dgv.Columns(ColumnIndex).Name.Equals("AudioType") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            MyNewText = StrConv(MyNewText.Trim, VbStrConv.ProperCase)
                                            ' Contains is case-sensitive, so the proper-casing
                                            ' step above is what lets "analog fm" match. If a line
                                            ' holds both words, Analog wins because it is tested
                                            ' first.
                                            If MyNewText.Contains("Analog") Then 'audio types
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Analog"
                                            ElseIf MyNewText.Contains("Digital") Then 'audio types
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Digital"
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "All"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("TDMASlot") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim
                                            ' Only slot 1 or 2 is kept, after trimming; every
                                            ' other line gives Any.
                                            If MyNewText = "1" OrElse MyNewText = "2" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Any"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("ServiceType") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            MyNewText = StrConv(MyNewText.Trim, VbStrConv.ProperCase)
                                            ' The proper-cased text is accepted only if
                                            ' General.FindValueByValueInList finds it among
                                            ' General.ServiceCodes and returns a non-empty value.
                                            ' Otherwise "Custom 1" is stored.
                                            If General.FindValueByValueInList(General.ServiceCodes(), MyNewText) <> [String].Empty Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Custom 1" 'assign something
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("Delay") Then
                                            ' Digits and the minus sign survive, so "-5 Sec."
                                            ' gives "-5", which is stored as "-5 Sec.". Only the
                                            ' ten listed values pass. "5-" or "15" falls back to
                                            ' "2 Sec.".
                                            MyNewText = System.Text.RegularExpressions.Regex.Replace(ClipBoardRows(ClipBoardRowIdx), "[^0-9-]", [String].Empty) 'minus allowed for negative numbers
                                            If MyNewText = "-10" OrElse MyNewText = "-5" OrElse MyNewText = "0" OrElse MyNewText = "1" OrElse MyNewText = "2" OrElse MyNewText = "3" OrElse MyNewText = "4" OrElse MyNewText = "5" OrElse MyNewText = "10" OrElse MyNewText = "30" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = CInt(MyNewText).ToString & " Sec."
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "2 Sec."
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("VolumeOffset") Then
                                            MyNewText = System.Text.RegularExpressions.Regex.Replace(ClipBoardRows(ClipBoardRowIdx), "[^0-9-]", [String].Empty) 'minus allowed for negative numbers
                                            ' VolumeOffset accepts -3 to 3 and keeps the minus
                                            ' sign. For example, "+2" loses the plus and is stored
                                            ' as "2". "-4" gives "0".
                                            If Common_PS_RF.IsNumericStr(MyNewText) AndAlso CInt(MyNewText) > -4 AndAlso CInt(MyNewText) < 4 Then 'this handles dupes in the list that are zero length, need to test the string not the zero
                                                Dgv.Item(ColumnIndex, RowLoop).Value = CInt(MyNewText).ToString
                                            Else 'something wrong with string
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "0"
                                            End If
                                        ElseIf Dgv.Name = "MyDataGridView_C_TP1_1" AndAlso Dgv.Columns(ColumnIndex).Name.Equals("Record") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty)
                                            MyNewText = StrConv(MyNewText.Trim, VbStrConv.ProperCase)
                                            If MyNewText = "Marked Channels" OrElse MyNewText = "All Channels" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "Off"
                                            End If
                                        ElseIf (Dgv.Name = "MyDataGridView_C_TP14_1" OrElse Dgv.Name = "MyDataGridView_C_TP15_1" OrElse Dgv.Name = "MyDataGridView_C_TP6_1") AndAlso Dgv.Columns(ColumnIndex).Name.Equals("Record") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim.ToLower
                                            If MyNewText = "true" OrElse MyNewText = "on" OrElse MyNewText = "1" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "True"
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "False"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Equals("AudioType") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Trim
                                            ' Quotes are not stripped here, and StartsWith is
                                            ' case-sensitive. So "TONE=..." is kept as written,
                                            ' but "tone=..." clears the cell.
                                            If MyNewText.StartsWith("TONE=") OrElse MyNewText.StartsWith("NAC=") OrElse MyNewText.StartsWith("ColorCode=") OrElse MyNewText.StartsWith("RAN=") OrElse MyNewText.StartsWith("Area=") Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = MyNewText 'audio types
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = String.Empty
                                            End If
                                        ElseIf Dgv.Name = "MyDataGridView_C_TP15_1" AndAlso Dgv.Columns(ColumnIndex).Name.Equals("Attenuator") Then
                                            MyNewText = ClipBoardRows(ClipBoardRowIdx).Replace(Chr(34), [String].Empty).Trim.ToLower
                                            If MyNewText = "true" OrElse MyNewText = "on" OrElse MyNewText = "1" Then
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "True"
                                            Else
                                                Dgv.Item(ColumnIndex, RowLoop).Value = "False"
                                            End If
                                        ElseIf Dgv.Columns(ColumnIndex).Name.Contains("Name") Then
                                            Dgv.Item(ColumnIndex, RowLoop).Value = [String].Empty 'clear the cell so the max length is in effect because we are pasting
                                            Dgv.Item(ColumnIndex, RowLoop).Value = Mid(ClipBoardRows(ClipBoardRowIdx), 1, Main.MaxTextLength) 'this should control the max name length only
                                        End If
                                        ' The index advances even when the column matched no
                                        ' branch above. In that case a line is used up without
                                        ' writing anything.
                                        ClipBoardRowIdx += 1
                                    End If
                                End If
                            Else
                                ' Example: rows 2, 3 and 4 are selected, row 3 is read-only, and
                                ' the clipboard holds A, B and C. Row 2 gets A, B is skipped along
                                ' with row 3, and row 4 gets C.
                                ClipBoardRowIdx += 1 'keep the code in sync with the test conditions for if for allowing the row to index
                            End If
                        Case "Fill Down"
                            ' Every writable selected cell gets the top selected cell's value,
                            ' including the top cell itself when it is writable. The value is
                            ' copied as it is, without any of the Paste checks.
                            If Not Dgv.Item(ColumnIndex, RowLoop).ReadOnly Then Dgv.Item(ColumnIndex, RowLoop).Value = Dgv.Item(ColumnIndex, RowIndex).Value
                        Case "Fill Series"
                            If Not Dgv.Item(ColumnIndex, RowLoop).ReadOnly Then
                                ' The start is read from the top selected cell even when that cell
                                ' is read-only. In that case the first writable cell below repeats
                                ' the top cell's text, and later cells count up from there.
                                If NameSeries = -9999999 Then 'setup name series vars when function is first entered
                                    NameSeriesNumbers = [String].Empty
                                    NumbersStartAt = -1
                                    MyNewText = Convert.ToString(Dgv.Item(ColumnIndex, RowIndex).Value).TrimEnd()
                                    ' The scan stops at the first non-digit from the end. Example:
                                    ' "Fire 09" collects "09", with NumbersStartAt 4 at the space.
                                    ' Only trailing digits count, so "Unit 3A" has none.
                                    For ScanIdx As Integer = MyNewText.Length - 1 To 0 Step -1 'scan backwards from end of name
                                        If Common_PS_RF.IsNumericStr(CStr(MyNewText(ScanIdx))) Then
                                            NameSeriesNumbers = CStr(MyNewText(ScanIdx)) & NameSeriesNumbers
                                        Else
                                            NumbersStartAt = ScanIdx
                                            Exit For
                                        End If
                                    Next
                                    ' The prefix is everything up to and including the last
                                    ' non-digit. "Fire 09" gives "Fire ", and "123" gives an empty
                                    ' prefix.
                                    NameSeriesValue = MyNewText.Substring(0, NumbersStartAt + 1)
                                    ' TryParse fails when there are no trailing digits or when
                                    ' there are too many for Integer. The series then starts at 1
                                    ' with width 1 after the prefix. "Engine" gives "Engine1",
                                    ' "Engine2" and so on.
                                    If Integer.TryParse(NameSeriesNumbers, Nothing) Then
                                        NameSeries = CInt(NameSeriesNumbers)
                                        NameSeriesNumberLength = NameSeriesNumbers.Length
                                    Else
                                        NameSeries = 1
                                        NameSeriesNumberLength = 1
                                    End If
                                End If
                                If NameSeries > -1 Then
                                    ' PadLeft keeps the original digit width, but it never
                                    ' shortens a number. "Fire 09" goes on to "Fire 10" and "Fire
                                    ' 11", and "A9" goes on to "A10". The finished text is passed
                                    ' through General.LimitTextTagsLength before it is stored.
                                    Dgv.Item(ColumnIndex, RowLoop).Value = General.LimitTextTagsLength(NameSeriesValue & CStr(NameSeries).PadLeft(NameSeriesNumberLength, "0"c))
                                    NameSeries += 1
                                End If
                            End If
                        Case "Proper Case"
                            If Not Dgv.Item(ColumnIndex, RowLoop).ReadOnly Then
                                ' Convert.ToString turns an empty value into an empty string, so
                                ' an empty cell stays empty. The result is always written back as
                                ' text, whatever the column type.
                                Dim s As String = Convert.ToString(Dgv.Item(ColumnIndex, RowLoop).Value)
                                Dgv.Item(ColumnIndex, RowLoop).Value = StrConv(s, VbStrConv.ProperCase)
                            End If
                        Case "Upper Case"
                            If Not Dgv.Item(ColumnIndex, RowLoop).ReadOnly Then
                                Dim s As String = Convert.ToString(Dgv.Item(ColumnIndex, RowLoop).Value)
                                Dgv.Item(ColumnIndex, RowLoop).Value = s.ToUpper
                            End If
                        Case "Lower Case"
                            If Not Dgv.Item(ColumnIndex, RowLoop).ReadOnly Then
                                Dim s As String = Convert.ToString(Dgv.Item(ColumnIndex, RowLoop).Value)
                                Dgv.Item(ColumnIndex, RowLoop).Value = s.ToLower
                            End If
                    End Select
                End If
            Next
            ' The clipboard is written only when Cut or Copy appended something. Paste, fill and
            ' case actions leave the clipboard alone.
            If sb IsNot Nothing Then
                ' Each value was appended with a trailing CR, so the last one is dropped. Three
                ' values give "a" CR "b" CR "c", which Paste splits back into three lines. A
                ' single empty value leaves just the CR, because the trim needs a length above 1.
                If sb.Length > 1 Then sb.Length -= 1 'remove last carriage return from the end of the clip data
                Clipboard.SetDataObject(sb.ToString)
            End If
        Catch ex As Exception
            ' Any exception stops the loop where it was thrown; rows already changed keep their
            ' new values. The message starts with the Action name. For Cut or Copy, the clipboard
            ' is not written on this path.
            Common_PS_RF.Message(Me, Action & ControlChars.Cr & ControlChars.Cr & ex.Message, False)
        End Try
        ' FinishEdits runs after both normal completion and a caught exception. It does not run
        ' after the two early Exit Sub returns near the top.
        FinishEdits()
    End Sub
End Class
