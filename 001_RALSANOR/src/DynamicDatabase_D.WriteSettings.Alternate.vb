' Serializes the editor's state into the database file text. WriteSettings reads the form's combo
' boxes, check boxes and grids and emits one comma-separated, CRLF-terminated tagged line per
' setting; the radio type decides which lines appear and how many fields each has. GetDB places
' that output after the channel text under a settings header. UpdateCaption hashes the GetDB
' result to mark the window title as changed. Import runs one of the import routines with
' row-change handling turned off, then refreshes the caption.
Option Compare Text

Imports System.Text

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ''' <summary>
    ''' Builds every line from the live control text, so displayed labels are turned into file codes
    ''' by chained Replace calls. Because Replace matches substrings, the order of those calls
    ''' matters: a longer label must be replaced before any shorter label it contains.
    ''' </summary>
    Private Function WriteSettings() As StringBuilder
        Dim DB As New StringBuilder
        Dim s As String = String.Empty

        ' A radio type matched by neither Case writes nothing, so the caller gets an empty
        ' builder.
        Select Case _RadioType
            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT

                DB.Append("MDL," & TextBox101.Text & vbCrLf)
                DB.Append("VER," & TextBox102.Text & vbCrLf)
                ' "Plus On" is replaced before "On". In the other order, "Plus On" would become
                ' "Plus 1" and never reach "2".
                DB.Append("PRI," & ComboBox107.Text.Replace("Off", "0").Replace("Plus On", "2").Replace("On", "1").Replace("DND", "3") & vbCrLf)
                DB.Append("KBP," & ComboBox110.Text.Replace("Auto", "0").Replace("Off", "99") & "," & ToBoolString(CheckBox111.Checked) & vbCrLf)
                DB.Append("BSV," & ComboBox113.Text & vbCrLf)
                ' "Key + Squelch" is mapped first. Otherwise the later "Squelch" replacement would
                ' leave "Key + SQ" instead of "KS".
                DB.Append("BLT," & ComboBox114Handy.Text.Replace("Always Off", "AF").Replace("Always On", "AO").Replace("Key + Squelch", "KS").Replace("Keypress", "KY").Replace("Squelch", "SQ") & vbCrLf)
                DB.Append("CNT," & ComboBox116.Text & vbCrLf)
                DB.Append("BPL," & ComboBox120.SelectedIndex.ToString & vbCrLf)

                ' The three radio types of the outer Case share most lines, and these nested
                ' Selects only change how many fields SCO and CLC carry.
                Select Case _RadioType
                    Case RadioType.BC125AT, RadioType.UBC125XLT
                        DB.Append("SCO," & ComboBox201_125.Text.Replace(" Sec.", String.Empty) & "," & ToBoolString(CheckBox202_125.Checked) & "," & ToBoolString(CheckBox204_125.Checked) & vbCrLf)
                    Case RadioType.UBC126AT
                        ' This type adds an extra flag from CheckBox203_125 between the other two
                        ' flags, so SCO has one more field here.
                        DB.Append("SCO," & ComboBox201_125.Text.Replace(" Sec.", String.Empty) & "," & ToBoolString(CheckBox202_125.Checked) & "," & ToBoolString(CheckBox203_125.Checked) & "," & ToBoolString(CheckBox204_125.Checked) & vbCrLf)
                End Select

                Select Case _RadioType
                    Case RadioType.BC125AT
                        ' The flags from CheckBox216 to CheckBox220 are joined with no comma,
                        ' forming one multi-character field. The next Case adds CheckBox221 to the
                        ' same field.
                        DB.Append("CLC," & ComboBox211.Text.Replace("Off", "0").Replace("CC Pri", "1").Replace("CC DND", "2").Replace("CC Only", "3") & "," & ToBoolString(CheckBox213.Checked) & "," & ToBoolString(CheckBox214.Checked) & "," & ToBoolString(CheckBox216.Checked) & ToBoolString(CheckBox217.Checked) & ToBoolString(CheckBox218.Checked) & ToBoolString(CheckBox219.Checked) & ToBoolString(CheckBox220.Checked) & "," & ToBoolString(CheckBox212.Checked) & "," & ToBoolString(CheckBox215.Checked) & vbCrLf)
                    Case RadioType.UBC125XLT, RadioType.UBC126AT
                        DB.Append("CLC," & ComboBox211.Text.Replace("Off", "0").Replace("CC Pri", "1").Replace("CC DND", "2").Replace("CC Only", "3") & "," & ToBoolString(CheckBox213.Checked) & "," & ToBoolString(CheckBox214.Checked) & "," & ToBoolString(CheckBox216.Checked) & ToBoolString(CheckBox217.Checked) & ToBoolString(CheckBox218.Checked) & ToBoolString(CheckBox219.Checked) & ToBoolString(CheckBox220.Checked) & ToBoolString(CheckBox221.Checked) & "," & ToBoolString(CheckBox212.Checked) & "," & ToBoolString(CheckBox215.Checked) & vbCrLf)
                End Select

                'SCG
                s = String.Empty
                ' SCG is one flag per scan bank in grid order, with no separators. Each flag is
                ' the inverse of the row's Status, so a row whose Status is checked contributes
                ' ToBoolString(False).
                For Each Row As DataGridViewRow In DataGridViewScanBanks.Rows
                    s &= ToBoolString(Not ToBool(Row.Cells("Status").Value))
                Next
                DB.Append("SCG," & s & vbCrLf)

                'CSP, CSG, SLS, SSG
                'Code uses "Index" column, because a radio could have the bank number disabled,
                'so the bank number will get skipped because it does not exist in this file

                s = String.Empty
                For Each Row As DataGridViewRow In DataGridViewSearchBanks.Rows
                    Dim Chk As Object = Row.Cells("Record").Value
                    ' A Record cell that was never set is written back into the grid as False.
                    ' Without this, the Value.ToString call on the next line would throw on
                    ' Nothing.
                    If Chk Is Nothing Then Row.Cells("Record").Value = False
                    ' Uses the row's Index cell rather than its position, as the comment above
                    ' explains. Banks missing from the grid therefore leave gaps in the numbering
                    ' instead of shifting later banks.
                    DB.Append("CSP," & Row.Cells("Index").Value.ToString & "," & FormatFreq2(Row.Cells("LowerFrequency").Value.ToString) & "," & FormatFreq2(Row.Cells("UpperFrequency").Value.ToString) & "," & ToBoolString(Row.Cells("Record").Value.ToString) & vbCrLf)
                    s &= ToBoolString(Not ToBool(Row.Cells("Status").Value))
                Next
                DB.Append("CSG," & s & vbCrLf)

                s = String.Empty
                For Each Row As DataGridViewRow In DataGridViewServiceList.Rows
                    Dim Chk As Object = Row.Cells("Record").Value
                    If Chk Is Nothing Then Row.Cells("Record").Value = False
                    ' Same Record defaulting as the search banks. SLS here carries only the index
                    ' and the record flag.
                    DB.Append("SLS," & Row.Cells("Index").Value.ToString & "," & ToBoolString(Row.Cells("Record").Value.ToString) & vbCrLf)
                    s &= ToBoolString(Not ToBool(Row.Cells("Status").Value))
                Next
                DB.Append("SSG," & s & vbCrLf)

                DB.Append("WXS," & ToBoolString(CheckBox701.Checked) & "," & ToBoolString(CheckBox704.Checked) & vbCrLf)

                For Each Row As DataGridViewRow In DataGridViewLockout.Rows
                    ' Rows whose Frequency is Nothing, such as an empty row, are skipped so that
                    ' ToString is never called on Nothing.
                    If Not Row.Cells("Frequency").Value Is Nothing Then
                        DB.Append("GLF," & FormatFreq2(Row.Cells("Frequency").Value.ToString) & vbCrLf)
                    End If
                Next

            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                DB.Append("MDL," & TextBox101.Text & vbCrLf)
                DB.Append("VER," & TextBox102.Text & vbCrLf)
                ' PadRight(1) turns an empty text box into a single space, so each of the four
                ' fields always holds at least one character.
                DB.Append("OMS," & TextBox103.Text.PadRight(1, " "c) & "," & TextBox104.Text.PadRight(1, " "c) & "," & TextBox105.Text.PadRight(1, " "c) & "," & TextBox106.Text.PadRight(1, " "c) & vbCrLf)
                ' This group appends the texts of ComboBox109 and then ComboBox108 after the
                ' priority code, in that order.
                DB.Append("PRI," & ComboBox107.Text.Replace("Off", "0").Replace("Plus On", "2").Replace("On", "1").Replace("DND", "3") & "," & ComboBox109.Text & "," & ComboBox108.Text & vbCrLf)
                DB.Append("KBP," & ComboBox110.Text.Replace("Auto", "0").Replace("Off", "99") & "," & ToBoolString(CheckBox111.Checked) & vbCrLf)
                DB.Append("BSV," & ToBoolString(CheckBox112.Checked) & "," & ComboBox113.Text & vbCrLf)
                DB.Append("BLT," & ComboBox114Handy.Text.Replace("10 Sec.", "10").Replace("30 Sec.", "30").Replace("Squelch", "SQ").Replace("Keypress", "KY").Replace("Infinite", "IF") & ",," & ComboBox115Handy.Text.Replace("Low", "1").Replace("Middle", "2").Replace("High", "3") & vbCrLf)
                ' The chained Replace calls turn display labels into upper-case codes, for example
                ' "Medium" into "MIDL" and "+ Polarity" into "+POL".
                DB.Append("BKL," & ComboBox114Mobile.Text.Replace("Off", "OFF").Replace("Low", "LOW").Replace("Medium", "MIDL").Replace("High", "HIGH").Replace("- Polarity", "-POL").Replace("+ Polarity", "+POL") & "," & ComboBox115Mobile.Text.Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE") & vbCrLf)
                DB.Append("CNT," & ComboBox116.Text & vbCrLf)
                DB.Append("DUD," & ToBoolString(CheckBox117.Checked) & vbCrLf)
                ' Only the fourth and ninth fields of SCN come from the form, and every other
                ' position is written empty. Commas must be kept exactly so that these two values
                ' stay in their positions.
                DB.Append("SCN,,,," & ToBoolString(CheckBox118.Checked) & ",,,,," & ToBoolString(CheckBox119.Checked) & ",,,,,,,,,,,," & vbCrLf)
                ' The first SCO field is deliberately written empty, and the seventh is also left
                ' blank between the mode code and the wait value.
                DB.Append("SCO," & String.Empty & "," & ComboBox201_160.Text.Replace("Auto", "AUTO") & "," & ToBoolString(CheckBox202_160.Checked) & "," & ComboBox203_160.Text.Replace(" Sec.", String.Empty) & "," & ToBoolString(CheckBox206_160.Checked) & "," & ComboBox204_160.Text.Replace("Off", "0").Replace("CTCSS / DCS", "1").Replace("NAC/CC/RAN/Area", "2") & ",," & ComboBox205_160.Text.Replace(" ms", String.Empty) & vbCrLf)

                s = String.Empty
                For Each Row As DataGridViewRow In DataGridViewScanBanks.Rows
                    ' Both site values are read as hexadecimal and written as decimal. For
                    ' example, a Sysid of "1A3" is written as 419. A cell that is missing or does
                    ' not parse leaves its value at 0 instead of aborting the save.
                    Dim SiteSysid As Integer = 0 '(2 - 4 digits)
                    Dim SiteWACN As Integer = 0 ' (5 digits)

                    Try
                        SiteSysid = Convert.ToInt32(Row.Cells("Sysid").Value.ToString, 16)
                    Catch ex As Exception
                    End Try
                    Try
                        SiteWACN = Convert.ToInt32(Row.Cells("WACN").Value.ToString, 16)
                    Catch ex As Exception
                    End Try

                    DB.Append("BIN," & Row.Cells("Index").Value.ToString & "," & Row.Cells("BankName").Value.ToString & "," & ToBoolString(Row.Cells("P25Phase2").Value) & "," & SiteSysid & "," & SiteWACN & vbCrLf)
                    s &= ToBoolString(Not ToBool(Row.Cells("Status").Value))
                Next
                DB.Append("SCG," & s & vbCrLf)

                s = String.Empty
                For Each Row As DataGridViewRow In DataGridViewSearchBanks.Rows
                    ' In the step mapping, "6.25K" is replaced before "25K". Otherwise it would
                    ' become "6.2500" instead of "625". The bare "5K" comes last for the same
                    ' reason. Every cell read here must be non-Nothing, because ToString is called
                    ' on each one directly.
                    DB.Append("CSP," & Row.Cells("Index").Value.ToString & "," & Row.Cells("SearchName").Value.ToString & "," & FormatFreq2(Row.Cells("LowerFrequency").Value.ToString) & "," & FormatFreq2(Row.Cells("UpperFrequency").Value.ToString) & "," & Row.Cells("Step").Value.ToString.Replace("Auto", "AUTO").Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("3.125K", "312").Replace("2.5K", "250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") & "," & Row.Cells("Modulation").Value.ToString.Replace("Auto", "AUTO") & "," & ToBoolString(Row.Cells("Att").Value.ToString) & "," & Row.Cells("Delay").Value.ToString.Replace(" Sec.", String.Empty) & "," & ToBoolString(Row.Cells("Record").Value.ToString) & "," & Row.Cells("D_WAITING").Value.ToString.Replace(" ms", String.Empty) & vbCrLf)
                    s &= ToBoolString(Not ToBool(Row.Cells("Status").Value))
                Next
                DB.Append("CSG," & s & vbCrLf)

                s = String.Empty
                For Each Row As DataGridViewRow In DataGridViewServiceList.Rows
                    ' Each of the ten bank cells passes through SLSHelper with False, and the
                    ' results are joined into ten comma-separated fields after the index and name.
                    DB.Append("SLS," & Row.Cells("Index").Value.ToString & "," & Row.Cells("Name").Value.ToString & "," & SLSHelper(Row.Cells("Bank1").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank2").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank3").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank4").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank5").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank6").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank7").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank8").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank9").Value.ToString, False) & "," & SLSHelper(Row.Cells("Bank10").Value.ToString, False) & vbCrLf)
                    s &= ToBoolString(Not ToBool(Row.Cells("Status").Value))
                Next
                DB.Append("SSG," & s & vbCrLf)

                s = String.Empty
                ' Always produces exactly three comma-prefixed slots, so SHK has three fields even
                ' when fewer rows exist. A slot with no matching row stays empty. For example,
                ' "Service List 3" is written as "SVC_3".
                For i As Integer = 0 To 2
                    s &= ","
                    If DataGridViewSearchKeys.Rows.Count > i Then
                        s &= DataGridViewSearchKeys.Rows(i).Cells("SearchRange").Value.ToString.Replace("Not Assigned", ".").Replace("Custom Search", "CTM_SEARCH").Replace("Weather Channels", "WX").Replace("Tone Out", "TONE_OUT").Replace("Band Scope", "B_SCOPE").Replace("Service List ", "SVC_")
                    End If
                Next
                DB.Append("SHK" & s & vbCrLf)

                For Each Row As DataGridViewRow In DataGridViewServiceSearch.Rows
                    ' Service-search rows are numbered from their grid position plus 2, so the
                    ' first row is written as 2, not from an Index cell.
                    DB.Append("SSP," & (Row.Index + 2).ToString & "," & Row.Cells("Delay").Value.ToString.Replace(" Sec.", String.Empty) & "," & ToBoolString(Row.Cells("Att").Value) & "," & ToBoolString(Row.Cells("Record").Value) & "," & Row.Cells("D_WAITING").Value.ToString.Replace(" ms", String.Empty) & vbCrLf)
                Next

                DB.Append("PBS," & ToBoolString(CheckBox601.Checked) & "," & ToBoolString(CheckBox602.Checked) & "," & ToBoolString(CheckBox603.Checked) & "," & ToBoolString(CheckBox604.Checked) & "," & ToBoolString(CheckBox605.Checked) & vbCrLf)

                For Each Row As DataGridViewRow In DataGridViewCustomBands.Rows
                    DB.Append("CBS," & Row.Cells("Index").Value.ToString & "," & FormatFreq2(Row.Cells("LowerFrequency").Value.ToString) & "," & FormatFreq2(Row.Cells("UpperFrequency").Value.ToString) & "," & ToBoolString(Row.Cells("Status").Value.ToString) & vbCrLf)
                Next

                DB.Append("WXS," & ComboBox702.Text.Replace(" Sec.", String.Empty) & "," & ToBoolString(CheckBox703.Checked) & "," & ToBoolString(CheckBox701.Checked) & "," & ToBoolString(CheckBox704.Checked) & vbCrLf)

                For Each Row As DataGridViewRow In DataGridViewFIPS.Rows
                    DB.Append("SGP," & Row.Cells("Index").Value.ToString & "," & Row.Cells("SAMEGroupName").Value.ToString & "," & Row.Cells("FIPS1").Value.ToString & "," & Row.Cells("FIPS2").Value.ToString & "," & Row.Cells("FIPS3").Value.ToString & "," & Row.Cells("FIPS4").Value.ToString & "," & Row.Cells("FIPS5").Value.ToString & "," & Row.Cells("FIPS6").Value.ToString & "," & Row.Cells("FIPS7").Value.ToString & "," & Row.Cells("FIPS8").Value.ToString & vbCrLf)
                Next

                For Each Row As DataGridViewRow In DataGridViewFTO.Rows
                    ' ALT and ALT_COLOR each hold two values joined by "|". Missing parts stay
                    ' empty, so "Off|Auto" gives "0" and "0", while "Off" alone gives "0" and an
                    ' empty second field.
                    Dim ALT() As String = Row.Cells("ALT").Value.ToString.Split("|"c)
                    Dim ALTColor() As String = Row.Cells("ALT_COLOR").Value.ToString.Split("|"c)

                    Dim Alt1 As String = String.Empty
                    Dim Alt2 As String = String.Empty
                    Dim AltColor1 As String = String.Empty
                    Dim AltColor2 As String = String.Empty

                    If ALT.Length > 0 Then Alt1 = ALT(0)
                    If ALT.Length > 1 Then Alt2 = ALT(1)

                    If ALTColor.Length > 0 Then AltColor1 = ALTColor(0)
                    If ALTColor.Length > 1 Then AltColor2 = ALTColor(1)

                    ' The tone frequencies lose their decimal point, so "1234.5" becomes "12345".
                    ' The blink mapping replaces "Off" before "On". Several fixed positions are
                    ' written empty to keep the field count stable.
                    DB.Append("TON," & Row.Cells("Index").Value.ToString & "," & Row.Cells("ToneOutName").Value.ToString & "," & FormatFreq2(Row.Cells("Frequency").Value.ToString) & "," & Row.Cells("Modulation").Value.ToString.Replace("Auto", "AUTO") & "," & ToBoolString(Row.Cells("Att").Value.ToString) & "," & Row.Cells("Delay").Value.ToString.Replace(" Sec.", String.Empty).Replace("Infinite", "INF") & "," & Alt1.Replace("Off", "0") & "," & Alt2.Replace("Auto", "0") & "," & Row.Cells("ToneAFrequency").Value.ToString.Replace(".", String.Empty) & "," & String.Empty & "," & Row.Cells("ToneBFrequency").Value.ToString.Replace(".", String.Empty) & "," & String.Empty & "," & String.Empty & "," & ToBoolString(Row.Cells("Record").Value.ToString) & "," & AltColor1.Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE") & "," & AltColor2.Replace("Off", "3").Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2") & "," & String.Empty & "," & String.Empty & "," & String.Empty & vbCrLf)
                Next

                For Each Row As DataGridViewRow In DataGridViewLockout.Rows
                    If Not Row.Cells("Frequency").Value Is Nothing Then
                        DB.Append("GLF," & FormatFreq2(Row.Cells("Frequency").Value.ToString) & vbCrLf)
                    End If
                Next

                For Each Row As DataGridViewRow In DataGridViewBandDefaults.Rows
                    ' Unlike the custom-search step mapping, this one has no "Auto" case, so an
                    ' "Auto" value passes through unchanged.
                    DB.Append("DBC," & Row.Cells("Index").Value.ToString & "," & Row.Cells("Step").Value.ToString.Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("3.125K", "312").Replace("2.5K", "250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") & "," & Row.Cells("Modulation").Value.ToString & vbCrLf)
                Next

                ' The step mapping here covers fewer labels than the grids do. ComboBox1104's text
                ' is written with a literal "M" appended.
                DB.Append("BSP," & FormatFreq2(TextBox1102.Text) & "," & ComboBox1103.Text.Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("5K", "500") & "," & ComboBox1104.Text & "M," & ToBoolString(CheckBox1105.Checked) & vbCrLf)

                For Each Row As DataGridViewRow In DataGridViewIFX.Rows
                    ' As with the lockout list, rows with no Frequency value are skipped.
                    If Not Row.Cells("Frequency").Value Is Nothing Then DB.Append("GIE," & FormatFreq2(Row.Cells("Frequency").Value.ToString) & vbCrLf)
                Next

        End Select
        Return DB
    End Function

    ''' <summary>
    ''' The title shows the file name alone when BypassGetHashCode is True, when no hash has been
    ''' stored (DBHashCode is 0), or when the stored hash matches the current content. Otherwise it
    ''' adds "(Changed)". OrElse short-circuits, so the whole file is only rebuilt and hashed when
    ''' the first test fails.
    ''' </summary>
    Public Sub UpdateCaption(ByVal BypassGetHashCode As Boolean)
        Dim NewCaption As String = String.Empty
        If NewDBFlag Then
            NewCaption = "ProScan " & _RadioType.ToString & " Database Editor - [unnamed file]"
        ElseIf Not (Not BypassGetHashCode AndAlso DBHashCode <> 0) OrElse DBHashCode = GetDB.ToString.GetHashCode Then
            NewCaption = "ProScan " & _RadioType.ToString & " Database Editor - " & DBFile_D
        Else
            NewCaption = "ProScan " & _RadioType.ToString & " Database Editor - " & DBFile_D & " (Changed)"
        End If
        ' Under Option Compare Text this comparison ignores case, so a caption that differs only
        ' in letter case is not reassigned.
        If Text <> NewCaption Then Text = NewCaption
    End Sub

    ''' <summary>
    ''' The output is a header naming the radio type, a blank line, the channel text, then the
    ''' settings header and WriteSettings output. Any change to either writer changes the hash that
    ''' UpdateCaption compares against DBHashCode.
    ''' </summary>
    Public Function GetDB() As StringBuilder
        Dim sDB As New StringBuilder
        sDB.Append("ProScan " & _RadioType.ToString & " DATABASE FILE" & vbCrLf & vbCrLf)
        sDB.Append(WriteChannels)

        sDB.Append(vbCrLf)
        sDB.Append("[SETTINGS]")
        sDB.Append(vbCrLf)
        sDB.Append(WriteSettings)

        Return sDB
    End Function

    Public Sub Import(ByVal type As Integer, ByVal arrlist As ArrayList, ByVal NodeList As List(Of String), ByVal startingchannel As Integer)
        ' With On Error Resume Next, a failing statement is skipped and execution continues. The
        ' flag reset, caption update and cursor restore below therefore still run after an import
        ' error.
        On Error Resume Next
        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor

        ' Pending grid edits are finished and queued UI messages are processed before the
        ' row-change flag is raised, so those edits are handled normally and not under
        ' suppression.
        FinishEdits()
        Application.DoEvents()
        Disable_RowChangedFlag = True

        Select Case type
            Case 1
                ImportClipboard(arrlist, startingchannel)
            Case 2
            ' Type 2 matches a Case with no statements, so it only runs the surrounding setup and
            ' cleanup.
            Case 3
                ImportRR(NodeList, startingchannel)
            Case 4
                ImportHistoryLog(arrlist, startingchannel)
        End Select

        Disable_RowChangedFlag = False
        ' Passing False lets UpdateCaption compare the rebuilt content hash, so imported rows show
        ' as "(Changed)" once a hash has been stored.
        UpdateCaption(False)
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub
End Class
