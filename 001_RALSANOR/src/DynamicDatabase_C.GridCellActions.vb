' Applies one grid context-menu action to the selected cells of a single column: Cut, Copy, Paste,
' Fill Down, Fill Series and three case changes. The grid comes from the menu's Tag, and the
' allowed column index comes from a separator's Tag; both must be set when this runs. Cut and Copy
' gather cell text into one carriage-return-separated string and put it on the clipboard. Paste
' reads clipboard text back one line per selected cell, checks it against rules chosen by column
' name and grid name, and stores a column default when the line does not fit. Option Compare Text
' makes every = comparison and the Select Case on Action ignore case, while the .Equals,
' .Contains, .StartsWith and .Replace calls stay case-sensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO.File
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Partial Public Class DynamicDatabase_C
    Inherits BaseForm


#Region "Record Tab"

    ''' <summary>
    ''' Applies one context-menu action to the selected cells of a single grid column. Action is the
    ''' menu text; an unrecognised action changes no cells. Cells selected in other columns are
    ''' ignored.
    ''' </summary>
    Private Sub CommonContextMenuItem(ByVal Action As String)
        ' Any exception is reported in a message naming the action. Cells already changed before
        ' the exception keep their new values, and FinishEdits still runs after the Catch.
        Try
            ' DirectCast needs the Tag to hold a MyDataGridView_C or Nothing. Any other object
            ' throws here, and Nothing fails on the next line; both cases end in the Catch.
            Dim CurrentMyDataGridView_C As MyDataGridView_C = DirectCast(Me.ContextMenuStrip2.Tag, MyDataGridView_C)
            ' This is the test for an empty selection. Leaving through Exit Sub here skips the
            ' FinishEdits call at the end of the method.
            If CurrentMyDataGridView_C.SelectedCells.Count - 1 < 0 Then
                Exit Sub
            End If
            ' When the selection spans several columns, the working column is the column of
            ' whichever cell SelectedCells lists first. Every selected cell outside that column is
            ' left alone.
            Dim X As Int32 = CurrentMyDataGridView_C.SelectedCells.Item(0).ColumnIndex
            ' The separator's Tag must hold the same column index as the selection, for example
            ' Tag 3 with X equal to 3. Otherwise the user is asked to point at the selected
            ' column, and nothing changes. FinishEdits is skipped here too.
            If CInt(Me.ToolStripSeparator13.Tag) <> X Then
                Common_PS_RF.Message(Me, "Move cursor over selected cells column" & ControlChars.Cr & ControlChars.Cr & "Try Again", False)
                Exit Sub
            End If
            ' Min ends as the lowest selected row index in column X. Fill Down and Fill Series
            ' use it as their source row, even if that cell is read-only.
            Dim Min As Int32 = 999999999
            ' SB stays Nothing unless Cut or Copy appends to it, so only those two actions replace
            ' the clipboard contents at the end.
            Dim SB As System.Text.StringBuilder = Nothing
            ' Data holds the pasted lines. It stays Nothing when the clipboard has no text, and
            ' then Paste changes no cells.
            Dim Data() As String = Nothing
            Dim CB() As String = Nothing
            Dim I As Int32
            Dim S As String = String.Empty
            ' -9999999 is a marker meaning the series start has not been worked out yet. The first
            ' editable cell reached in Fill Series replaces it.
            Dim Inc As Int32 = -9999999
            Dim Text As String = String.Empty
            Dim D As String = String.Empty
            ' X came from a selected cell, so at least one cell always matches this test and Min
            ' is always replaced.
            For Each CurrentDataGridViewCell As DataGridViewCell In CurrentMyDataGridView_C.SelectedCells
                If CurrentDataGridViewCell.ColumnIndex = X AndAlso CurrentDataGridViewCell.RowIndex < Min Then
                    Min = CurrentDataGridViewCell.RowIndex
                End If
            Next
            ' The clipboard is read once, before the row loop, so every selected cell draws from
            ' the same list of lines.
            If Action = "Paste" Then
                Dim IData As IDataObject = Clipboard.GetDataObject()
                If IData.GetDataPresent(DataFormats.Text) Then
                    Dim Temp As String = CStr(IData.GetData(DataFormats.Text))
                    ' These three checks remove one trailing line end, whether it is CR LF, LF or
                    ' CR. Without this, Split would produce a final empty line that would be
                    ' pasted into an extra cell. For "A\r\nB\r\n", the LF check removes the "\n"
                    ' and the second CR check removes the "\r", leaving "A\r\nB".
                    If Temp.EndsWith(Chr(13)) Then
                        Temp = Temp.Remove(Temp.Length - 1)
                    End If
                    If Temp.EndsWith(ControlChars.Lf) Then
                        Temp = Temp.Remove(Temp.Length - 1)
                    End If
                    If Temp.EndsWith(Chr(13)) Then
                        Temp = Temp.Remove(Temp.Length - 1)
                    End If
                    ' CR LF pairs are first turned into single CRs, then the text is split on CR.
                    ' "A\r\nB\rC" gives the three lines A, B and C. A lone LF is not a break, so
                    ' "A\nB" stays one line. Tabs are not split either, so a multi-column copy is
                    ' pasted as whole lines.
                    Data = Temp.Replace(ControlChars.CrLf, Chr(13)).Split(Chr(13))
                End If
            End If
            ' Rows are visited in index order, not in SelectedCells order. As a result, pasted
            ' lines, copied text and series numbers follow the grid from top to bottom.
            For R As Int32 = 0 To CurrentMyDataGridView_C.Rows.Count - 1
                If CurrentMyDataGridView_C.SelectedCells.Contains(CurrentMyDataGridView_C.Item(X, R)) Then
                    Select Case Action
                        ' Cut skips read-only cells completely. They are neither copied nor reset,
                        ' so the clipboard holds only the editable cells' old values.
                        Case "Cut"
                            If CurrentMyDataGridView_C.Item(X, R).ReadOnly = False Then
                                ' The old value is read before the reset below, so the clipboard
                                ' gets the text the cell showed before it was cut.
                                Dim SingleLine As String = CurrentMyDataGridView_C.Item(X, R).Value.ToString()
                                If SB Is Nothing Then
                                    SB = New System.Text.StringBuilder
                                End If
                                ' Every value is followed by a CR. The last one is removed before
                                ' the clipboard is written, which gives the same line format that
                                ' Paste splits on.
                                SB.Append(SingleLine & Chr(13))
                                ' Only the first matching test sets the reset value, and the
                                ' Boolean type test comes before every name test. A column that
                                ' matches no test keeps its value after Cut, even though its text
                                ' was still copied. ValueType.ToString gives the full type name.
                                If CurrentMyDataGridView_C.Columns(X).ValueType.ToString = "System.Boolean" Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = False
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("QuickKey") OrElse
                                    CurrentMyDataGridView_C.Columns(X).Name.Equals("NumberTag") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Off"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("IDSearch") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = False
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("HoldTime") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "0"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("EmergencyAlert") OrElse
                                    CurrentMyDataGridView_C.Columns(X).Name.Equals("AlertTone") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Off,Auto"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("EmergencyAlertLight") OrElse
                                    CurrentMyDataGridView_C.Columns(X).Name.Equals("AlertLight") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Off,On"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("P25NAC") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "NAC Search"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("EndCode") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Analog"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("DigitalWaitingTime") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "400"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("DigitalThresholdMode") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Auto"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("DigitalThresholdLevel") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "8"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("Filter") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Global"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("ControlChannelType") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "FDMA"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("BandType") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Wide"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("Modulation") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "AUTO"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("UnitID") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "1"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("Frequency") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "0.000000"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("LCN") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = String.Empty
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("ColorCode") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Srch"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("TGID") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "0"
                                ElseIf CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP14_1" AndAlso
                                    CurrentMyDataGridView_C.Columns(X).Name.Equals("AudioType") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "ALL"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("TDMASlot") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Any"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("ServiceType") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "208" ' Custom 1
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("Delay") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "2"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("VolumeOffset") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "0"
                                ElseIf CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP1_1" AndAlso CurrentMyDataGridView_C.Columns(X).Name.Equals("Record") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Off"
                                ElseIf (CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP14_1" OrElse
                                    CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP15_1" OrElse
                                    CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP6_1") AndAlso
                                    CurrentMyDataGridView_C.Columns(X).Name.Equals("Record") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "False"
                                ElseIf CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP15_1" AndAlso
                                    CurrentMyDataGridView_C.Columns(X).Name.Equals("Attenuator") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = "Off"
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("AudioType") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = String.Empty
                                ElseIf CurrentMyDataGridView_C.Columns(X).Name.Contains("Name") Then
                                    CurrentMyDataGridView_C.Item(X, R).Value = String.Empty
                                End If
                            End If
                        ' Unlike Cut, Copy includes read-only cells and changes nothing in the
                        ' grid.
                        Case "Copy"
                            Dim SingleLine As String = CurrentMyDataGridView_C.Item(X, R).Value.ToString()
                            If SB Is Nothing Then
                                SB = New System.Text.StringBuilder
                            End If
                            SB.Append(SingleLine & Chr(13))
                        Case "Paste"
                            ' Each selected cell in the column uses one clipboard line, in row
                            ' order. A read-only cell still uses up its line (see the Else below),
                            ' so line n always belongs to the nth selected row.
                            If CurrentMyDataGridView_C.Item(X, R).ReadOnly = False Then
                                ' Once the lines run out, the remaining selected cells are left as
                                ' they are, and extra lines are ignored. A single copied line
                                ' fills only the first selected cell; it is not repeated.
                                If Not Data Is Nothing AndAlso I < Data.Length Then
                                    ' Boolean columns accept "true", "on" or "1" in any case, with
                                    ' quotes and outer spaces removed. Any other text, including a
                                    ' blank line, stores False.
                                    If CurrentMyDataGridView_C.Columns(X).ValueType.ToString = "System.Boolean" Then
                                        S = Data(I).Replace("""", String.Empty).Trim.ToLower
                                        If S = "true" OrElse S = "on" OrElse S = "1" Then
                                            CurrentMyDataGridView_C.Item(X, R).Value = True
                                        Else
                                            CurrentMyDataGridView_C.Item(X, R).Value = False
                                        End If
                                    Else
                                        If CurrentMyDataGridView_C.Columns(X).Name.Equals("QuickKey") OrElse
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("NumberTag") Then
                                            ' All non-digits are removed, including a minus sign,
                                            ' so "Key 07" becomes 7 and "-5" becomes 5. Values
                                            ' outside 0 to 99 become "Off".
                                            S = Regex.Replace(Data(I), "[^0-9]", String.Empty)
                                            ' Converting through CInt drops leading zeros, so "07"
                                            ' is stored as "7".
                                            If Common_PS_RF.IsNumericStr(S) AndAlso CInt(S) > -1 AndAlso CInt(S) < 100 Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = CStr(CInt(S))
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Off"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("IDSearch") Then
                                            S = Data(I).Replace("""", String.Empty).Trim.ToLower
                                            If S = "true" OrElse S = "on" OrElse S = "1" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = True
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = False
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("HoldTime") Then
                                            ' Digits only, kept if 0 to 255 and stored as the
                                            ' number. "12s" becomes "12".
                                            S = Regex.Replace(Data(I), "[^0-9]", String.Empty)
                                            If Common_PS_RF.IsNumericStr(S) AndAlso CInt(S) > -1 AndAlso CInt(S) < 256 Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = CStr(CInt(S))
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "0"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("EmergencyAlert") OrElse
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("AlertTone") Then
                                            ' The text must be two comma-separated parts. The
                                            ' first part is kept if it is 1 to 9, otherwise it
                                            ' becomes "Off". The second part is kept if it is 1 to
                                            ' 15, otherwise it becomes "Auto". "3, 12" stores
                                            ' "3,12", and "0,20" stores "Off,Auto". Text with no
                                            ' comma, or with more than one comma, stores
                                            ' "Off,Auto".
                                            S = Data(I).Replace("""", String.Empty)
                                            CB = S.Split(","c)
                                            If CB.Length = 2 Then
                                                CB(0) = CB(0).Trim
                                                CB(1) = CB(1).Trim
                                                If Not (Common_PS_RF.IsNumericStr(CB(0)) AndAlso CInt(CB(0)) > 0 AndAlso CInt(CB(0)) < 10) Then
                                                    CB(0) = "Off"
                                                End If
                                                If Not (Common_PS_RF.IsNumericStr(CB(1)) AndAlso CInt(CB(1)) > 0 AndAlso CInt(CB(1)) < 16) Then
                                                    CB(1) = "Auto"
                                                End If
                                                CurrentMyDataGridView_C.Item(X, R).Value = CB(0) & "," & CB(1)
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Off,Auto"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("EmergencyAlertLight") OrElse
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("AlertLight") Then
                                            S = Data(I).Replace("""", String.Empty)
                                            CB = S.Split(","c)
                                            If CB.Length = 2 Then
                                                ' Proper case gives the stored text its capitals, so
                                                ' "red, slow blink" stores "Red,Slow Blink". An
                                                ' unknown colour becomes "Off", and any second part
                                                ' other than the two blink modes becomes "On", so
                                                ' "Pink,On" stores "Off,On".
                                                CB(0) = StrConv(CB(0).Trim, VbStrConv.ProperCase)
                                                CB(1) = StrConv(CB(1).Trim, VbStrConv.ProperCase)
                                                If Not (CB(0) = "Blue" OrElse
                                                    CB(0) = "Red" OrElse
                                                    CB(0) = "Magenta" OrElse
                                                    CB(0) = "Green" OrElse
                                                    CB(0) = "Cyan" OrElse
                                                    CB(0) = "Yellow" OrElse
                                                    CB(0) = "White") Then
                                                    CB(0) = "Off"
                                                End If

                                                If Not (CB(1) = "Slow Blink" OrElse CB(1) = "Fast Blink") Then
                                                    CB(1) = "On"
                                                End If
                                                CurrentMyDataGridView_C.Item(X, R).Value = CB(0) & "," & CB(1)
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Off,On"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("P25NAC") Then
                                            ' Replace is case-sensitive, so only the upper-case
                                            ' "NAC" is removed. The hex value must be 0 to FFF,
                                            ' which is below 4096. It is stored as typed after the
                                            ' "NAC " prefix, so "NAC 293" and "293" both store
                                            ' "NAC 293".
                                            S = Data(I).Replace("""", String.Empty).Replace("NAC", String.Empty).Trim
                                            If Common_PS_RF.IsNumericHexStr(S) AndAlso Convert.ToInt32(S, 16) > -1 AndAlso Convert.ToInt32(S, 16) < 4096 Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = "NAC " & S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "NAC Search"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("EndCode") Then
                                            S = Data(I).Replace("""", String.Empty)
                                            S = StrConv(S.Trim, VbStrConv.ProperCase)
                                            ' Option Compare Text makes this test ignore case, so
                                            ' the stored text is the proper-cased input rather
                                            ' than the literal shown. Anything else stores
                                            ' "Analog".
                                            If S = "Analog+Digital" OrElse S = "Ignore" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Analog"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("DigitalWaitingTime") Then
                                            ' Quotes and "ms" are removed before matching. "500
                                            ' ms" becomes "500 " after the replace and "500" after
                                            ' Trim, so it is kept. "450" is not a listed step and
                                            ' stores "400".
                                            S = Data(I).Replace("""", String.Empty).ToLower.Replace("ms", String.Empty).Trim
                                            ' The number must be one of these, with or without
                                            ' "ms", and is stored as the number. 400 is absent
                                            ' because it is the fallback.
                                            If S = "0" OrElse
                                                S = "100" OrElse
                                                S = "200" OrElse
                                                S = "300" OrElse
                                                S = "500" OrElse
                                                S = "600" OrElse
                                                S = "700" OrElse
                                                S = "800" OrElse
                                                S = "900" OrElse
                                                S = "1000" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "400"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("DigitalThresholdMode") Then
                                            S = Data(I).Replace("""", String.Empty)
                                            S = StrConv(S.Trim, VbStrConv.ProperCase)
                                            ' Only Manual and Default are kept, in any case. Every
                                            ' other text, including "Auto" itself, ends as "Auto".
                                            If S = "Manual" OrElse S = "Default" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Auto"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("DigitalThresholdLevel") Then
                                            S = Regex.Replace(Data(I), "[^0-9]", String.Empty)
                                            ' Digits are extracted first, so "Level 10" gives
                                            ' "10". The level must be 5 to 13; anything else
                                            ' stores "8".
                                            If Common_PS_RF.IsNumericStr(S) AndAlso CInt(S) > 4 AndAlso CInt(S) < 14 Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = CStr(CInt(S))
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "8"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("Filter") Then
                                            S = Data(I).Replace("""", String.Empty)
                                            S = StrConv(S.Trim, VbStrConv.ProperCase)
                                            If S = "Normal" OrElse
                                                S = "Invert" OrElse
                                                S = "Auto" OrElse
                                                S = "Wide Normal" OrElse
                                                S = "Wide Invert" OrElse
                                                S = "Wide Auto" OrElse
                                                S = "Off" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Global"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("ControlChannelType") Then
                                            ' Both branches store the same text, so this column
                                            ' ends as "FDMA" whatever line is pasted.
                                            S = Data(I).Replace("""", String.Empty)
                                            S = S.Trim.ToUpper
                                            If S = "FDMA" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "FDMA"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("BandType") Then
                                            S = Data(I).Replace("""", String.Empty)
                                            S = StrConv(S.Trim, VbStrConv.ProperCase)
                                            ' Narrow is kept in any case; every other text,
                                            ' including blank, stores "Wide".
                                            If S = "Narrow" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Wide"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP5_1" AndAlso
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("Modulation") Then
                                            S = Data(I).Replace("""", String.Empty).Trim.ToUpper
                                            If S = "NFM" OrElse S = "FM" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "AUTO"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP15_1" AndAlso
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("Modulation") Then
                                            'AM, NFM, FM, WFM, FMB
                                            S = Data(I).Replace("""", String.Empty).Trim.ToUpper
                                            If S = "AM" OrElse S = "NFM" OrElse S = "FM" OrElse S = "WFM" OrElse S = "FMB" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "AUTO"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("UnitID") Then
                                            S = Regex.Replace(Data(I), "[^0-9]", String.Empty)
                                            ' The Long conversion allows up to ten digits, with a
                                            ' largest value of 9999999999. "ID 123" becomes "123",
                                            ' and text with no digits stores "1".
                                            If Common_PS_RF.IsNumericStr(S) AndAlso CLng(S) > -1 AndAlso CLng(S) < 10000000000 Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = CStr(CLng(S))
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "1"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("Frequency") Then
                                            S = Data(I).Replace("""", String.Empty).Trim
                                            ' The culture's decimal separator is swapped for a
                                            ' period first, because Val reads only periods. Val
                                            ' then reads the leading number and stops at the first
                                            ' other character. In a comma-decimal culture
                                            ' "851,0125" reads as 851.0125. In a period culture
                                            ' "851,0125" reads as 851. "851.0125 MHz" formats as
                                            ' "851.012500". Text with no leading number gives 0.
                                            S = Format(Val(S.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")), "0.000000")
                                            If General.ValidateFrequency(S) Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "0.000000"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("LCN") Then
                                            S = Regex.Replace(Data(I), "[^0-9]", String.Empty)
                                            ' The value must be 0 to 99999 after the digits are
                                            ' extracted; otherwise the cell is left blank.
                                            If Common_PS_RF.IsNumericStr(S) AndAlso CInt(S) > -1 AndAlso CInt(S) < 100000 Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = CStr(CInt(S))
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = String.Empty
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("ColorCode") Then
                                            S = Regex.Replace(Data(I), "[^0-9]", String.Empty)
                                            ' The value must be 0 to 15 after the digits are
                                            ' extracted; otherwise the cell stores "Srch".
                                            If Common_PS_RF.IsNumericStr(S) AndAlso CInt(S) > -1 AndAlso CInt(S) < 16 Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = CStr(CInt(S))
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Srch"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("TGID") Then
                                            S = Data(I).Replace("""", String.Empty).Trim
                                            ' TGID is not validated. It keeps the first 10
                                            ' characters of the trimmed, unquoted line, and
                                            ' shorter text is stored whole.
                                            CurrentMyDataGridView_C.Item(X, R).Value = Mid(S, 1, 10)
                                        ElseIf CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP14_1" AndAlso
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("AudioType") Then
                                            S = Data(I).Replace("""", String.Empty)
                                            ' Contains is case-sensitive, so the proper-case step
                                            ' is what lets "ANALOG" or "analog" match "Analog".
                                            S = StrConv(S.Trim, VbStrConv.ProperCase)
                                            ' "Analog" is tested before "Digital", so text
                                            ' containing both is stored as "ANALOG".
                                            If S.Contains("Analog") Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = "ANALOG"
                                            ElseIf S.Contains("Digital") Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = "DIGITAL"
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "ALL"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("TDMASlot") Then
                                            S = Data(I).Replace("""", String.Empty).Trim
                                            ' Only slot "1" or "2" is kept; any other text stores
                                            ' "Any".
                                            If S = "1" OrElse S = "2" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Any"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("ServiceType") Then
                                            S = Data(I).Replace("""", String.Empty)
                                            S = StrConv(S.Trim, VbStrConv.ProperCase)
                                            ' A service type is kept by its code: a name or a listed code.
                                            If General.FindValueByValueInList(General.ServiceCodes(), S) <> String.Empty Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = General.FindValueByValueInList(General.ServiceCodes(), S)
                                            ElseIf General.FindValueByKeyInList(General.ServiceCodes(), S) <> String.Empty Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "208" ' Custom 1
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("Delay") Then
                                            ' The minus sign is kept here, so "-5 sec" becomes "-5".
                                            ' Only the listed delays are accepted; "05" does not
                                            ' match and falls back to "2".
                                            S = Regex.Replace(Data(I), "[^0-9-]", String.Empty)
                                            If S = "-10" OrElse S = "-5" OrElse S = "0" OrElse S = "1" OrElse S = "2" OrElse S = "3" OrElse S = "4" OrElse S = "5" OrElse S = "10" OrElse S = "30" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = CStr(CInt(S))
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "2"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("VolumeOffset") Then
                                            S = Regex.Replace(Data(I), "[^0-9-]", String.Empty)
                                            ' The minus sign is kept, so "-2 dB" gives "-2" and
                                            ' "+2" gives "2". The accepted range is -3 to 3;
                                            ' anything else stores "0".
                                            If Common_PS_RF.IsNumericStr(S) AndAlso CInt(S) > -4 AndAlso CInt(S) < 4 Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = CStr(CInt(S))
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "0"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP1_1" AndAlso
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("Record") Then
                                            S = Data(I).Replace("""", String.Empty)
                                            S = StrConv(S.Trim, VbStrConv.ProperCase)
                                            ' The two phrases are matched in any case and stored
                                            ' proper-cased; any other text stores "Off".
                                            If S = "Marked Channels" OrElse S = "All Channels" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Off"
                                            End If
                                        ElseIf (CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP14_1" OrElse
                                            CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP15_1" OrElse
                                            CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP6_1") AndAlso
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("Record") Then
                                            ' These grids store the text "True" or "False" rather
                                            ' than a Boolean, which matches what Cut writes for
                                            ' the same column.
                                            S = Data(I).Replace("""", String.Empty).Trim.ToLower
                                            If S = "true" OrElse S = "on" OrElse S = "1" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = "True"
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "False"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Equals("AudioType") Then
                                            ' No quotes are removed here. StartsWith is
                                            ' case-sensitive, so "TONE=100" is kept whole while
                                            ' "tone=100" stores an empty cell.
                                            S = Data(I).Trim
                                            If S.StartsWith("TONE=") OrElse
                                               S.StartsWith("NAC=") OrElse
                                               S.StartsWith("ColorCode=") OrElse
                                               S.StartsWith("RAN=") OrElse
                                               S.StartsWith("Area=") Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = S
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = String.Empty
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Name = "MyDataGridView_C_TP15_1" AndAlso
                                            CurrentMyDataGridView_C.Columns(X).Name.Equals("Attenuator") Then
                                            ' Accepts the same true words as a Boolean column, but
                                            ' stores the text "On" or "Off".
                                            S = Data(I).Replace("""", String.Empty).Trim.ToLower
                                            If S = "true" OrElse S = "on" OrElse S = "1" Then
                                                CurrentMyDataGridView_C.Item(X, R).Value = "On"
                                            Else
                                                CurrentMyDataGridView_C.Item(X, R).Value = "Off"
                                            End If
                                        ElseIf CurrentMyDataGridView_C.Columns(X).Name.Contains("Name") Then
                                            ' The cell is cleared first and then set to the raw
                                            ' line cut to Main.MaxTextLength characters. Quotes
                                            ' and spaces are kept for name columns.
                                            CurrentMyDataGridView_C.Item(X, R).Value = String.Empty
                                            CurrentMyDataGridView_C.Item(X, R).Value = Mid(Data(I), 1, Main.MaxTextLength)
                                        End If
                                    End If
                                    ' A line is used up even when the column matched no rule and
                                    ' the cell kept its value.
                                    I += 1
                                End If
                            Else
                                ' A read-only cell uses up its line here, so the lines after it
                                ' still reach their intended rows.
                                I += 1
                            End If
                        ' Each editable selected cell gets the value object of the topmost
                        ' selected row. That row may itself be read-only, and copying it onto
                        ' itself changes nothing.
                        Case "Fill Down"
                            If CurrentMyDataGridView_C.Item(X, R).ReadOnly = False Then
                                CurrentMyDataGridView_C.Item(X, R).Value = CurrentMyDataGridView_C.Item(X, Min).Value
                            End If
                        Case "Fill Series"
                            If CurrentMyDataGridView_C.Item(X, R).ReadOnly = False Then
                                ' The start of the series is worked out once, from the topmost
                                ' selected cell, and is then reused for every later cell.
                                If Inc = -9999999 Then
                                    D = String.Empty
                                    Dim NumberPos As Int32 = -1
                                    ' Trailing spaces are removed first, so "Ch 5 " still ends in
                                    ' the digit 5. The loop then collects the run of digits at the
                                    ' end of the text into D.
                                    Text = CurrentMyDataGridView_C.Item(X, Min).Value.ToString.TrimEnd
                                    For J As Int32 = Text.Length - 1 To 0 Step -1
                                        If Common_PS_RF.IsNumericStr(Text.Chars(J)) Then
                                            D = Text.Chars(J) & D
                                        Else
                                            NumberPos = J
                                            Exit For
                                        End If
                                    Next
                                    ' The prefix S is everything before that digit run. For "Unit
                                    ' 07", S is "Unit " and D is "07". If the text is all digits,
                                    ' such as "42", NumberPos stays -1 and S is empty. If the text
                                    ' is empty, S and D are both empty.
                                    S = Text.Substring(0, NumberPos + 1)
                                    Dim TestNum As Int32 = 1
                                    ' If D is empty or too long for Int32, the series starts at 1
                                    ' with a width of 1 after the same prefix, so "Ch" gives
                                    ' "Ch1", "Ch2" and so on. In the too-long case the digits are
                                    ' dropped from the prefix.
                                    If Int32.TryParse(D, TestNum) Then
                                        Inc = CInt(D)
                                        I = D.Length
                                    Else
                                        Inc = 1
                                        I = 1
                                    End If
                                End If
                                If Inc > -1 Then
                                    ' If the source cell is editable, it receives its own start
                                    ' value again. If the source is read-only, the first editable
                                    ' cell repeats the source number. Each result passes through
                                    ' General.LimitTextTagsLength before it is stored.
                                    CurrentMyDataGridView_C.Item(X, R).Value = General.LimitTextTagsLength(S & CStr(Inc).PadLeft(I, "0"c))
                                    Inc += 1
                                End If
                            End If
                        Case "Proper Case"
                            If CurrentMyDataGridView_C.Item(X, R).ReadOnly = False Then
                                Text = CurrentMyDataGridView_C.Item(X, R).Value.ToString
                                ' Proper case capitalises the first letter of each word and
                                ' lowercases the rest, so "NORTH station" becomes "North Station".
                                CurrentMyDataGridView_C.Item(X, R).Value = StrConv(Text, VbStrConv.ProperCase)
                            End If
                        Case "Upper Case"
                            If CurrentMyDataGridView_C.Item(X, R).ReadOnly = False Then
                                Text = CurrentMyDataGridView_C.Item(X, R).Value.ToString
                                CurrentMyDataGridView_C.Item(X, R).Value = Text.ToUpper
                            End If
                        Case "Lower Case"
                            If CurrentMyDataGridView_C.Item(X, R).ReadOnly = False Then
                                Text = CurrentMyDataGridView_C.Item(X, R).Value.ToString
                                CurrentMyDataGridView_C.Item(X, R).Value = Text.ToLower
                            End If
                    End Select
                End If
            Next
            ' The clipboard is changed only if Cut or Copy appended something. A Cut where every
            ' selected cell is read-only leaves the clipboard as it was.
            If SB IsNot Nothing Then
                If SB.Length > 1 Then
                    ' This removes the final CR, so copying "A" and "B" gives "A\rB". A single
                    ' empty value gives just "\r". Its length is 1, so it is not trimmed and is
                    ' placed on the clipboard unchanged.
                    SB.Length -= 1
                End If
                Clipboard.SetDataObject(SB.ToString)
            End If
        Catch ex As Exception
            ' The message shows the action name above the exception text.
            Common_PS_RF.Message(Me, Action & ControlChars.Cr & ControlChars.Cr & ex.Message, False)
        End Try
        ' FinishEdits runs after a completed action or a caught exception, but not after either
        ' early exit near the top.
        FinishEdits()
    End Sub

#End Region

End Class
