' Turns the database editor form's settings controls and grids into comma-separated command
' records, joins them with the channel section into the full database text, and uses a hash of
' that text to mark the window caption as changed. GetDB calls WriteChannels and then
' WriteSettings, so the settings always come after a "[SETTINGS]" line. UpdateCaption compares the
' hash of GetDB's text with DBHashCode unless it is told to skip that check. Import runs one
' import routine while Disable_RowChangedFlag is raised and then refreshes the caption. Option
' Compare Text makes = and <> ignore letter case, but the String.Replace mappings below still
' match case exactly.
Option Compare Text

Imports System.Text

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ''' <summary>
    ''' Hash of the database text that the caption treats as unchanged. While it is 0, UpdateCaption
    ''' never builds the text and never shows "(Changed)". For the comparison to mean anything, it
    ''' must hold the hash of text produced by GetDB.
    ''' </summary>
    Public DBHashCode As Long
    ''' <summary>
    ''' When True, the caption shows an unnamed file whatever the hash comparison would give.
    ''' </summary>
    Public NewDBFlag As Boolean

    ''' <summary>
    ''' WriteSettings reads these controls' display texts and maps them by exact label. Any text
    ''' that no Replace call matches is written to the output unchanged, so renaming an item label
    ''' changes what is written.
    ''' </summary>
    Public WithEvents TextBox101 As DMTextBox
    Public WithEvents TextBox103 As MyTextBox
    Public WithEvents TextBox104 As MyTextBox
    Public WithEvents TextBox105 As MyTextBox
    Public WithEvents TextBox106 As MyTextBox
    Public WithEvents CheckBox118 As DMCheckBox
    Public WithEvents ComboBox113 As DMComboBox
    Public WithEvents CheckBox111 As DMCheckBox
    Public WithEvents ComboBox110 As DMComboBox
    Public WithEvents TextBox102 As DMTextBox
    Public WithEvents ComboBox107 As DMComboBox
    Public WithEvents ComboBox109 As DMComboBox
    Public WithEvents ComboBox108 As DMComboBox
    Public WithEvents CheckBox112 As DMCheckBox
    Public WithEvents ComboBox114Handy As DMComboBox
    Public WithEvents ComboBox115Handy As DMComboBox
    Public WithEvents ComboBox116 As DMComboBox
    Public WithEvents CheckBox117 As DMCheckBox
    Public WithEvents CheckBox605 As DMCheckBox
    Public WithEvents CheckBox604 As DMCheckBox
    Public WithEvents CheckBox603 As DMCheckBox
    Public WithEvents CheckBox602 As DMCheckBox
    Public WithEvents CheckBox601 As DMCheckBox
    Public WithEvents CheckBox704 As DMCheckBox
    Public WithEvents CheckBox701 As DMCheckBox
    Public WithEvents CheckBox703 As DMCheckBox
    Public WithEvents ComboBox702 As DMComboBox
    Public WithEvents CheckBox1105 As DMCheckBox
    Public WithEvents TextBox1102 As MyTextBox_D
    Public WithEvents ComboBox1104 As DMComboBox
    Public WithEvents ComboBox1103 As DMComboBox
    Public WithEvents DataGridViewSearchKeys As MyDataGridView_D
    Public WithEvents DataGridViewServiceSearch As MyDataGridView_D
    Public WithEvents DataGridViewFIPS As MyDataGridView_D
    Public WithEvents DataGridViewFTO As MyDataGridView_D
    Public WithEvents DataGridViewBandDefaults As MyDataGridView_D
    Public WithEvents CheckBox204_125 As DMCheckBox
    Public WithEvents CheckBox119 As DMCheckBox
    Public WithEvents ComboBox114Mobile As DMComboBox
    Public WithEvents ComboBox115Mobile As DMComboBox
    Public WithEvents ComboBox201_125 As DMComboBox
    Public WithEvents ComboBox120 As DMComboBox
    Public WithEvents CheckBox214 As DMCheckBox
    Public WithEvents CheckBox213 As DMCheckBox
    Public WithEvents CheckBox212 As DMCheckBox
    Public WithEvents ComboBox211 As DMComboBox
    Public WithEvents CheckBox215 As DMCheckBox
    Public WithEvents CheckBox203_125 As DMCheckBox
    Public WithEvents CheckBox206_160 As DMCheckBox
    Public WithEvents ComboBox203_160 As DMComboBox
    Public WithEvents CheckBox202_160 As DMCheckBox
    Public WithEvents ComboBox205_160 As DMComboBox
    Public WithEvents ComboBox201_160 As DMComboBox
    Public WithEvents ComboBox204_160 As DMComboBox
    Public WithEvents CheckBox202_125 As DMCheckBox

#Region "Write Settings"
    ''' <summary>
    ''' Builds one record per line in the form of a command word, comma-separated fields and a CR LF
    ''' ending. The outer Select picks the record set for the radio type. A radio type outside both
    ''' Case groups gets an empty builder. Several records repeat per grid row, and each bank-status
    ''' record packs one flag per row, in grid order.
    ''' </summary>
    Private Function WriteSettings() As StringBuilder
        Dim sb As New StringBuilder

        Const Comma As String = ","
        ' Same two characters as vbCrLf, which GetDB uses.
        Const CRLF As String = vbCr & vbLf
        Dim tmpString As String = String.Empty

        Select Case _RadioType
            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT

                sb.Append("MDL" + Comma + TextBox101.Text + CRLF)
                sb.Append("VER" + Comma + TextBox102.Text + CRLF)
                ' "Plus On" is replaced before "On". With the reverse order, "Plus On" would
                ' become "Plus 1". The label "On" gives "1", and "Plus On" gives "2".
                sb.Append("PRI" + Comma + ComboBox107.Text.Replace("Off", "0").Replace("Plus On", "2").Replace("On", "1").Replace("DND", "3") + CRLF)
                ' Only "Auto" and "Off" are mapped, to "0" and "99". A numeric item label passes
                ' through as its own text.
                sb.Append("KBP" + Comma + ComboBox110.Text.Replace("Auto", "0").Replace("Off", "99") + Comma + ToBoolString(CheckBox111.Checked) + CRLF)
                sb.Append("BSV" + Comma + ComboBox113.Text + CRLF)
                ' "Key + Squelch" is replaced before both "Keypress" and "Squelch", so it becomes
                ' "KS". If "Squelch" ran first, the result would be "Key + SQ".
                sb.Append("BLT" + Comma + ComboBox114Handy.Text.Replace("Always Off", "AF").Replace("Always On", "AO").Replace("Key + Squelch", "KS").Replace("Keypress", "KY").Replace("Squelch", "SQ") + CRLF)
                sb.Append("CNT" + Comma + ComboBox116.Text + CRLF)
                ' This writes the index of the selected item, not its text. With no selection the
                ' field becomes "-1".
                sb.Append("BPL" + Comma + ComboBox120.SelectedIndex.ToString() + CRLF)


                ' The two Case branches write SCO differently: the second inserts
                ' CheckBox203_125's flag as an extra field before CheckBox204_125's flag.
                Select Case _RadioType
                    Case RadioType.BC125AT, RadioType.UBC125XLT
                        sb.Append("SCO" + Comma + ComboBox201_125.Text.Replace(" Sec.", String.Empty) + Comma + ToBoolString(CheckBox202_125.Checked) + Comma + ToBoolString(CheckBox204_125.Checked) + CRLF)
                    Case RadioType.UBC126AT
                        sb.Append("SCO" + Comma + ComboBox201_125.Text.Replace(" Sec.", String.Empty) + Comma + ToBoolString(CheckBox202_125.Checked) + Comma + ToBoolString(CheckBox203_125.Checked) + Comma + ToBoolString(CheckBox204_125.Checked) + CRLF)
                End Select

                ' In CLC, the flags from CheckBox216 onward are joined with no separator into a
                ' single field. It holds five flags in the first branch and six in the second, the
                ' sixth coming from CheckBox221.
                Select Case _RadioType
                    Case RadioType.BC125AT
                        sb.Append("CLC" + Comma + ComboBox211.Text.Replace("Off", "0").Replace("CC Pri", "1").Replace("CC DND", "2").Replace("CC Only", "3") + Comma + ToBoolString(CheckBox213.Checked) + Comma + ToBoolString(CheckBox214.Checked) + Comma + ToBoolString(CheckBox216.Checked) + ToBoolString(CheckBox217.Checked) + ToBoolString(CheckBox218.Checked) + ToBoolString(CheckBox219.Checked) + ToBoolString(CheckBox220.Checked) + Comma + ToBoolString(CheckBox212.Checked) + Comma + ToBoolString(CheckBox215.Checked) + CRLF)
                    Case RadioType.UBC125XLT, RadioType.UBC126AT
                        sb.Append("CLC" + Comma + ComboBox211.Text.Replace("Off", "0").Replace("CC Pri", "1").Replace("CC DND", "2").Replace("CC Only", "3") + Comma + ToBoolString(CheckBox213.Checked) + Comma + ToBoolString(CheckBox214.Checked) + Comma + ToBoolString(CheckBox216.Checked) + ToBoolString(CheckBox217.Checked) + ToBoolString(CheckBox218.Checked) + ToBoolString(CheckBox219.Checked) + ToBoolString(CheckBox220.Checked) + ToBoolString(CheckBox221.Checked) + Comma + ToBoolString(CheckBox212.Checked) + Comma + ToBoolString(CheckBox215.Checked) + CRLF)
                End Select

                tmpString = String.Empty
                For Each row As DataGridViewRow In DataGridViewScanBanks.Rows
                    ' Each row's Status is inverted before it is appended, and the flags are
                    ' joined with no separator. Each row's flag therefore sits at its row's
                    ' position in the SCG field.
                    tmpString = tmpString + ToBoolString(Not ToBool(row.Cells("Status").Value))
                Next
                sb.Append("SCG" + Comma + tmpString + CRLF)


                tmpString = String.Empty
                For Each row As DataGridViewRow In DataGridViewSearchBanks.Rows
                    ' An empty Record cell is written back into the grid as False, so that the
                    ' ToString call below does not fail. Saving or hashing therefore also edits
                    ' this cell. The Index and frequency cells get no such guard and must be
                    ' non-null.
                    If row.Cells("Record").Value Is Nothing Then
                        row.Cells("Record").Value = False
                    End If
                    sb.Append("CSP" + Comma + row.Cells("Index").Value.ToString + Comma + FormatFreq2(row.Cells("LowerFrequency").Value.ToString) + Comma + FormatFreq2(row.Cells("UpperFrequency").Value.ToString) + Comma + ToBoolString(row.Cells("Record").Value.ToString) + CRLF)
                    tmpString = tmpString + ToBoolString(Not ToBool(row.Cells("Status").Value))
                Next
                sb.Append("CSG" + Comma + tmpString + CRLF)


                tmpString = String.Empty
                For Each row As DataGridViewRow In DataGridViewServiceList.Rows
                    If row.Cells("Record").Value Is Nothing Then
                        row.Cells("Record").Value = False
                    End If
                    ' Each service-list row gives one SLS record carrying its index and Record
                    ' flag. The Status flags, inverted, are gathered into the single SSG record
                    ' after the loop.
                    sb.Append("SLS" + Comma + row.Cells("Index").Value.ToString + Comma + ToBoolString(row.Cells("Record").Value.ToString) + CRLF)
                    tmpString = tmpString + ToBoolString(Not ToBool(row.Cells("Status").Value))
                Next
                sb.Append("SSG" + Comma + tmpString + CRLF)

                sb.Append("WXS" + Comma + ToBoolString(CheckBox701.Checked) + Comma + ToBoolString(CheckBox704.Checked) + CRLF)

                ''LOCKOUT
                For Each row As DataGridViewRow In DataGridViewLockout.Rows
                    ' Rows with no Frequency value are skipped. Every other row gives its own GLF
                    ' record.
                    If row.Cells("Frequency").Value IsNot Nothing Then
                        sb.Append("GLF" + Comma + FormatFreq2(row.Cells("Frequency").Value.ToString) + CRLF)
                    End If
                Next

            ' This record set writes many more commands and fields than the first Case group.
            ' Several of those fields are left empty on purpose, to keep later values at fixed
            ' positions.
            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN

                sb.Append("MDL" + Comma + TextBox101.Text + CRLF)
                sb.Append("VER" + Comma + TextBox102.Text + CRLF)
                ' PadRight(1, ...) turns an empty text box into a single space and leaves longer
                ' text as it is. Each of the four fields is therefore at least one character.
                sb.Append("OMS" + Comma + TextBox103.Text.PadRight(1, " ") + Comma + TextBox104.Text.PadRight(1, " ") + Comma + TextBox105.Text.PadRight(1, " ") + Comma + TextBox106.Text.PadRight(1, " ") + CRLF)
                sb.Append("PRI" + Comma + ComboBox107.Text.Replace("Off", "0").Replace("Plus On", "2").Replace("On", "1").Replace("DND", "3") + Comma + ComboBox109.Text + Comma + ComboBox108.Text + CRLF)
                sb.Append("KBP" + Comma + ComboBox110.Text.Replace("Auto", "0").Replace("Off", "99") + Comma + ToBoolString(CheckBox111.Checked) + CRLF)
                sb.Append("BSV" + Comma + ToBoolString(CheckBox112.Checked) + Comma + ComboBox113.Text + CRLF)
                ' The doubled comma leaves an empty field between the timeout and the level. For
                ' example "Middle" is written as "BLT,SQ,,2" when the first combo shows "Squelch".
                sb.Append("BLT" + Comma + ComboBox114Handy.Text.Replace("10 Sec.", "10").Replace("30 Sec.", "30").Replace("Squelch", "SQ").Replace("Keypress", "KY").Replace("Infinite", "IF") + Comma + Comma + ComboBox115Handy.Text.Replace("Low", "1").Replace("Middle", "2").Replace("High", "3") + CRLF)
                ' This maps display words to upper-case tokens, for example "Medium" to "MIDL" and
                ' "+ Polarity" to "+POL".
                sb.Append("BKL" + Comma + ComboBox114Mobile.Text.Replace("Off", "OFF").Replace("Low", "LOW").Replace("Medium", "MIDL").Replace("High", "HIGH").Replace("- Polarity", "-POL").Replace("+ Polarity", "+POL") + Comma + ComboBox115Mobile.Text.Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE") + CRLF)
                sb.Append("CNT" + Comma + ComboBox116.Text + CRLF)
                sb.Append("DUD" + Comma + ToBoolString(CheckBox117.Checked) + CRLF)
                ' Comma.PadRight(n, ',') yields n commas. The record reads "SCN,,,,a,,,,,b"
                ' followed by twelve commas, so CheckBox118's flag is the fourth field after SCN,
                ' CheckBox119's is the ninth, and twelve empty fields follow.
                sb.Append("SCN" + Comma.PadRight(4, CChar(Comma)) + ToBoolString(CheckBox118.Checked) + Comma.PadRight(5, CChar(Comma)) + ToBoolString(CheckBox119.Checked) + Comma.PadRight(12, CChar(Comma)) + CRLF)
                ' The first field after SCO is empty. The doubled comma before the last value
                ' leaves one more empty field. " ms" and " Sec." are stripped so that only the
                ' numbers remain.
                sb.Append("SCO" + Comma + String.Empty + Comma + ComboBox201_160.Text.Replace("Auto", "AUTO") + Comma + ToBoolString(CheckBox202_160.Checked) + Comma + ComboBox203_160.Text.Replace(" Sec.", String.Empty) + Comma + ToBoolString(CheckBox206_160.Checked) + Comma + ComboBox204_160.Text.Replace("Off", "0").Replace("CTCSS / DCS", "1").Replace("NAC/CC/RAN/Area", "2") + Comma + Comma + ComboBox205_160.Text.Replace(" ms", String.Empty) + CRLF)

                tmpString = String.Empty
                For Each row As DataGridViewRow In DataGridViewScanBanks.Rows
                    Dim sysid As Integer = 0
                    Dim wacn As Integer = 0
                    ' Sysid and WACN cells are parsed as hexadecimal and written in decimal: "1A3"
                    ' becomes 419. An empty, null or non-hex cell raises an exception, which the
                    ' empty Catch swallows, so the field is written as 0.
                    Try
                        sysid = Convert.ToInt32(row.Cells("Sysid").Value.ToString, 16)
                    Catch ex As Exception
                    End Try
                    Try
                        wacn = Convert.ToInt32(row.Cells("WACN").Value.ToString, 16)
                    Catch ex As Exception
                    End Try
                    sb.Append("BIN" + Comma + row.Cells("Index").Value.ToString + Comma + row.Cells("BankName").Value.ToString + Comma + ToBoolString(row.Cells("P25Phase2").Value) + Comma + CStr(sysid) + Comma + CStr(wacn) + CRLF)
                    tmpString = tmpString + ToBoolString(Not ToBool(row.Cells("Status").Value))
                Next
                sb.Append("SCG" + Comma + tmpString + CRLF)


                tmpString = String.Empty
                ' Each row writes all of its cells with no null checks, so every cell read here
                ' must hold a value. As in the other bank loops, the inverted Status flags form
                ' the CSG record.
                For Each row As DataGridViewRow In DataGridViewSearchBanks.Rows
                    ' In the step mapping, labels that contain a shorter label are replaced first:
                    ' "6.25K" and "3.125K" before "25K", "12.5K" before "2.5K" and "5K". Moving a
                    ' shorter one earlier would rewrite part of the longer label.
                    sb.Append("CSP" + Comma + row.Cells("Index").Value.ToString + Comma + row.Cells("SearchName").Value.ToString + Comma + FormatFreq2(row.Cells("LowerFrequency").Value.ToString) + Comma + FormatFreq2(row.Cells("UpperFrequency").Value.ToString) + Comma + _
                              row.Cells("Step").Value.ToString.Replace("Auto", "AUTO").Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("3.125K", "312").Replace("2.5K", "250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") + Comma + _
                              row.Cells("Modulation").Value.ToString.Replace("Auto", "AUTO") + Comma + ToBoolString(row.Cells("Att").Value.ToString) + Comma + row.Cells("Delay").Value.ToString.Replace(" Sec.", String.Empty) + Comma + ToBoolString(row.Cells("Record").Value.ToString) + Comma + row.Cells("D_WAITING").Value.ToString.Replace(" ms", String.Empty) + CRLF)
                    tmpString = tmpString + ToBoolString(Not ToBool(row.Cells("Status").Value))
                Next
                sb.Append("CSG" + Comma + tmpString + CRLF)


                tmpString = String.Empty
                For Each row As DataGridViewRow In DataGridViewServiceList.Rows
                    ' Each of the ten bank columns is passed through SLSHelper with False, in
                    ' order, giving ten fields after the name.
                    sb.Append("SLS" + Comma + row.Cells("Index").Value.ToString + Comma + row.Cells("Name").Value.ToString + Comma + SLSHelper(row.Cells("Bank1").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank2").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank3").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank4").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank5").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank6").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank7").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank8").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank9").Value.ToString, False) + Comma + SLSHelper(row.Cells("Bank10").Value.ToString, False) + CRLF)
                    tmpString = tmpString + ToBoolString(Not ToBool(row.Cells("Status").Value))
                Next
                sb.Append("SSG" + Comma + tmpString + CRLF)

                tmpString = String.Empty
                ' The loop always runs three times and adds a leading comma each time, so SHK
                ' always has three key fields even with fewer grid rows. A single "Weather
                ' Channels" row gives "SHK,WX,,". "Service List 3" becomes "SVC_3".
                For i = 0 To 2
                    tmpString = tmpString & Comma
                    If DataGridViewSearchKeys.Rows.Count > i Then
                        tmpString = tmpString + DataGridViewSearchKeys.Rows(i).Cells("SearchRange").Value.ToString.Replace("Not Assigned", ".").Replace("Custom Search", "CTM_SEARCH").Replace("Weather Channels", "WX").Replace("Tone Out", "TONE_OUT").Replace("Band Scope", "B_SCOPE").Replace("Service List ", "SVC_")
                    End If
                Next
                sb.Append("SHK" + tmpString + CRLF)

                For Each row As DataGridViewRow In DataGridViewServiceSearch.Rows
                    ' The record number is the grid row index plus 2, so the first row is written
                    ' as 2.
                    sb.Append("SSP" + Comma + (row.Index + 2).ToString + Comma + row.Cells("Delay").Value.ToString.Replace(" Sec.", String.Empty) + Comma + ToBoolString(row.Cells("Att").Value) + Comma + ToBoolString(row.Cells("Record").Value) + Comma + row.Cells("D_WAITING").Value.ToString.Replace(" ms", String.Empty) + CRLF)
                Next

                'PBS
                sb.Append("PBS" + Comma + ToBoolString(CheckBox601.Checked) + Comma + ToBoolString(CheckBox602.Checked) + Comma + ToBoolString(CheckBox603.Checked) + Comma + ToBoolString(CheckBox604.Checked) + Comma + ToBoolString(CheckBox605.Checked) + CRLF)

                For Each row As DataGridViewRow In DataGridViewCustomBands.Rows
                    sb.Append("CBS" + Comma + row.Cells("Index").Value.ToString + Comma + FormatFreq2(row.Cells("LowerFrequency").Value.ToString) + Comma + FormatFreq2(row.Cells("UpperFrequency").Value.ToString) + Comma + ToBoolString(row.Cells("Status").Value.ToString) + CRLF)
                Next

                'WXS
                sb.Append("WXS" + Comma + ComboBox702.Text.Replace(" Sec.", String.Empty) + Comma + ToBoolString(CheckBox703.Checked) + Comma + ToBoolString(CheckBox701.Checked) + Comma + ToBoolString(CheckBox704.Checked) + CRLF)

                'SGP - FIPS
                For Each row As DataGridViewRow In DataGridViewFIPS.Rows
                    sb.Append("SGP" + Comma + row.Cells("Index").Value.ToString + Comma + row.Cells("SAMEGroupName").Value.ToString + Comma + row.Cells("FIPS1").Value.ToString + Comma + row.Cells("FIPS2").Value.ToString + Comma + row.Cells("FIPS3").Value.ToString + Comma + row.Cells("FIPS4").Value.ToString + Comma + row.Cells("FIPS5").Value.ToString + Comma + row.Cells("FIPS6").Value.ToString + Comma + row.Cells("FIPS7").Value.ToString + Comma + row.Cells("FIPS8").Value.ToString + CRLF)
                Next

                'TON - FTO
                For Each row As DataGridViewRow In DataGridViewFTO.Rows
                    ' ALT and ALT_COLOR each hold up to two values separated by "|". Any missing
                    ' part stays empty. For example "Off|Auto" maps to "0" and "0", and "Blue|Slow
                    ' Blink" to "BLUE" and "1".
                    Dim arr As String() = row.Cells("ALT").Value.ToString().Split("|"c)
                    Dim color As String() = row.Cells("ALT_COLOR").Value.ToString().Split("|"c)
                    Dim temp1 As String = String.Empty
                    Dim temp2 As String = String.Empty
                    Dim temp3 As String = String.Empty
                    Dim temp4 As String = String.Empty
                    If arr.Length > 0 Then temp1 = arr(0)
                    If arr.Length > 1 Then temp2 = arr(1)
                    If color.Length > 0 Then temp3 = color(0)
                    If color.Length > 1 Then temp4 = color(1)

                    ' The tone frequencies lose their decimal point, so "123.4" is written as
                    ' "1234". Empty fields follow each tone and pad the end of the record, keeping
                    ' the color and blink fields and the three trailing empties at fixed
                    ' positions.
                    sb.Append("TON" + Comma + _
                              row.Cells("Index").Value.ToString + Comma + _
                              row.Cells("ToneOutName").Value.ToString + Comma + _
                              FormatFreq2(row.Cells("Frequency").Value.ToString) + Comma + _
                              row.Cells("Modulation").Value.ToString.Replace("Auto", "AUTO") + Comma + _
                              ToBoolString(row.Cells("Att").Value.ToString) + Comma + _
                              row.Cells("Delay").Value.ToString.Replace(" Sec.", String.Empty).Replace("Infinite", "INF") + Comma + _
                              temp1.Replace("Off", "0") + Comma + _
                              temp2.Replace("Auto", "0") + Comma + _
                              row.Cells("ToneAFrequency").Value.ToString.Replace(".", String.Empty) + Comma + String.Empty + Comma + row.Cells("ToneBFrequency").Value.ToString.Replace(".", String.Empty) + Comma + String.Empty + Comma + String.Empty + Comma + _
                              ToBoolString(row.Cells("Record").Value.ToString) + Comma + _
                              temp3.Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE") + Comma + _
                              temp4.Replace("Off", "3").Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2") + Comma + _
                              String.Empty + Comma + _
                              String.Empty + Comma + _
                              String.Empty + CRLF)
                Next

                'GLF - LOCKOUT
                For Each row As DataGridViewRow In DataGridViewLockout.Rows
                    If row.Cells("Frequency").Value IsNot Nothing Then
                        sb.Append("GLF" + Comma + FormatFreq2(row.Cells("Frequency").Value.ToString) + CRLF)
                    End If
                Next

                'DBC - BAND DEFAULTS
                For Each row As DataGridViewRow In DataGridViewBandDefaults.Rows
                    ' This uses the same step mapping as CSP but without "Auto". "12.5K" is
                    ' matched before "2.5K" and "5K", giving "1250".
                    sb.Append("DBC" + Comma + row.Cells("Index").Value.ToString + _
                              Comma + row.Cells("Step").Value.ToString.Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("3.125K", "312").Replace("2.5K", "250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") + _
                              Comma + row.Cells("Modulation").Value.ToString + CRLF)
                Next

                'BSP - BAND SCOPE
                sb.Append("BSP" + Comma + _
                          FormatFreq2(TextBox1102.Text) + Comma + _
                          ComboBox1103.Text.Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("5K", "500") + Comma + _
                          ComboBox1104.Text + "M" + Comma + _
                          ToBoolString(CheckBox1105.Checked) + CRLF)

                'GIE - IFX
                For Each row As DataGridViewRow In DataGridViewIFX.Rows
                    ' Like lockout, each row that has a Frequency gives one GIE record, and empty
                    ' rows are skipped.
                    If row.Cells("Frequency").Value IsNot Nothing Then
                        sb.Append("GIE" + Comma + FormatFreq2(row.Cells("Frequency").Value.ToString) + CRLF)
                    End If
                Next


        End Select

        Return sb
    End Function
#End Region

    ''' <summary>
    ''' Because OrElse short-circuits, GetDB, which walks every grid, runs only when
    ''' BypassGetHashCode is False and DBHashCode is not 0. Otherwise the caption shows the file
    ''' name without "(Changed)". String.GetHashCode returns an Integer, which is widened to compare
    ''' with the Long field.
    ''' </summary>
    Public Sub UpdateCaption(BypassGetHashCode As Boolean)

        Dim val As String = String.Empty

        If NewDBFlag = True Then
            val = "ProScan " + _RadioType.ToString + " Database Editor - [unnamed file]"
        ElseIf Not (Not BypassGetHashCode AndAlso DBHashCode <> 0) OrElse DBHashCode = GetDB.ToString.GetHashCode Then
            val = "ProScan " + _RadioType.ToString + " Database Editor - " + DBFile_D
        Else
            val = "ProScan " + _RadioType.ToString + " Database Editor - " + DBFile_D + " (Changed)"
        End If

        ' The assignment happens only when the text differs. Under Option Compare Text, a caption
        ' that differs only in letter case is left as it is.
        If Text <> val Then Text = val

    End Sub

    ''' <summary>
    ''' The layout is a header line, a blank line, the channel section, a blank line, the
    ''' "[SETTINGS]" line, then the settings. UpdateCaption hashes this exact text, so any change in
    ''' content or order changes the hash and shows the file as changed.
    ''' </summary>
    Public Function GetDB() As StringBuilder
        Dim sb As New StringBuilder
        sb.Append("ProScan " + _RadioType.ToString + " DATABASE FILE" + vbCrLf)
        sb.Append(vbCrLf)
        sb.Append(WriteChannels)
        sb.Append(vbCrLf)
        sb.Append("[SETTINGS]")
        sb.Append(vbCrLf)
        sb.Append(WriteSettings)
        Return sb
    End Function

    ''' <summary>
    ''' On Error Resume Next skips any failing statement, including an error raised inside the
    ''' import routines, and moves on to the next line. This is how the flag reset, the caption
    ''' refresh and the cursor restore still run. Types 2 and any value other than 1, 3 or 4 import
    ''' nothing but still refresh the caption.
    ''' </summary>
    Public Sub Import(type As Integer, arrlist As ArrayList, NodeList As List(Of String), startingchannel As Integer)
        On Error Resume Next

        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor

        FinishEdits()

        ' Lets pending window messages, such as the cursor change, be handled before the import
        ' holds the thread.
        Application.DoEvents()

        ' The flag stays True only for the import call itself and is cleared straight after it.
        Disable_RowChangedFlag = True

        Select Case type
            Case 1
                ImportClipboard(arrlist, startingchannel)
            Case 2 'UNUSED
            Case 3
                ImportRR(NodeList, startingchannel)
            Case 4
                ImportHistoryLog(arrlist, startingchannel)
        End Select

        Disable_RowChangedFlag = False

        ' Passing False forces the hash comparison, so rows added by the import mark the caption
        ' "(Changed)" whenever DBHashCode is non-zero.
        UpdateCaption(False)

        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub

End Class
