' Reads the radio's ten custom search ranges into a grid and writes edited rows back as serial
' commands. Load builds the grid columns first, then DLCustomSearchGrid fills one row per search,
' using the same column positions that Button1_Click later reads back. Both transfers are
' bracketed by DLULPrepare and DLULCleanup on whichever of DynDB_B or DynDB_D is set. Text codes
' from the radio (AUTO, MAN, DFLT, a dot, NONE, bare step numbers) are rewritten into the grid's
' item strings on download and rewritten back on upload. Option Compare Text makes the = and <>
' string tests here, such as the "CSG" and "CSP" header checks, ignore case.
Option Compare Text

Public Class FrmBandScopeCustomSearch

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The column setup has to run before the download, because DLCustomSearchGrid adds rows by
    ''' position and needs all the columns to exist already.
    ''' </summary>
    Private Sub FrmBandScopeCustomSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)
        FormatCustomSearchGrid()
        DLCustomSearchGrid()

    End Sub
    ''' <summary>
    ''' Builds 23 columns whose order of addition fixes each cell index. Which choices a combo
    ''' column offers depends on _RadioType. For some radio types a combo column gets no items at
    ''' all.
    ''' </summary>
    Private Sub FormatCustomSearchGrid()
        Dim lColNum As New DataGridViewTextBoxColumn
        Dim lColSearchName As New DataGridViewTextBoxColumn
        Dim lColSearchStatus As New DMDataGridViewCheckBoxColumn
        Dim lColLowerFreq As New DataGridViewTextBoxColumn
        Dim lColUpperFreq As New DataGridViewTextBoxColumn
        Dim lColSteps As New DMDataGridViewComboBoxColumn
        Dim lColModulation As New DMDataGridViewComboBoxColumn
        Dim lColAtt As New DMDataGridViewCheckBoxColumn
        'Custom Search Options
        Dim lColDelay As New DMDataGridViewComboBoxColumn
        Dim lColDataSkip As New DMDataGridViewCheckBoxColumn
        Dim lColHoldTime As New DMDataGridViewComboBoxColumn
        Dim lColLockout As New DMDataGridViewCheckBoxColumn
        Dim lColCChOnly As New DMDataGridViewCheckBoxColumn
        Dim lColP25Mode As New DMDataGridViewComboBoxColumn
        Dim lColP25Threshold As New DMDataGridViewComboBoxColumn
        Dim lColQuickKey As New DMDataGridViewComboBoxColumn
        Dim lColStartupKey As New DMDataGridViewComboBoxColumn
        Dim lColRecord As New DMDataGridViewCheckBoxColumn
        Dim lColNumberTag As New DMDataGridViewComboBoxColumn
        Dim lColAGCAnalog As New DMDataGridViewCheckBoxColumn
        Dim lColAGCDigital As New DMDataGridViewCheckBoxColumn
        Dim lColDigitalWaiting As New DMDataGridViewComboBoxColumn
        Dim lColCChOnlyBandPlan As New DataGridViewButtonColumn
        ' lTxtBox and lValue are reused by every generated list below. Each list is built as one
        ' comma-joined string, has its trailing comma cut off, and is then split into items.
        Dim lTxtBox As String = Nothing
        Dim lValue As Integer

        ' The search number is display-only and comes from the download loop (1 to 10). Upload
        ' turns 10 back into "0".
        With lColNum
            .Name = "Num"
            .HeaderText = "Custom Search Number"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .DefaultCellStyle.BackColor = Color.FromKnownColor(KnownColor.ControlLight)
        End With
        With lColSearchName
            .Name = "SearchName"
            .HeaderText = "Search Name"
            ' Name edits are capped at 16 characters.
            .MaxInputLength = 16
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        With lColSearchStatus
            .Name = "SearchStatus"
            .HeaderText = "Search Status"
            .FlatStyle = FlatStyle.Flat
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        With lColLowerFreq
            .Name = "LowerFrequency"
            .HeaderText = "Lower Frequency"
            ' Frequency text is capped at 9 characters in both frequency columns.
            .MaxInputLength = 9
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        With lColUpperFreq
            .Name = "UpperFrequency"
            .HeaderText = "Upper Frequency"
            .MaxInputLength = 9
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        With lColSteps
            .Name = "Step"
            .HeaderText = "Step"
            ' Only the first case adds "9K". Download can produce "9K" for any radio type, but
            ' only some upload branches turn it back into "900".
            Select Case _RadioType
                Case Main.RadioType.BR330T
                    .Items.AddRange("Auto", "5K", "6.25K", "7.5K", "8.33K", "9K", "10K", "12.5K", "15K", "20K", "25K", "50K", "100K")
                Case Else
                    .Items.AddRange("Auto", "5K", "6.25K", "7.5K", "8.33K", "10K", "12.5K", "15K", "20K", "25K", "50K", "100K")
            End Select
            ' Every column after UpperFrequency is hidden. Hidden cells still hold the downloaded
            ' settings, so the upload sends them back unchanged along with the visible edits.
            .Visible = False
        End With
        With lColModulation
            .Name = "Modulation"
            .HeaderText = "Mod."
            Select Case _RadioType
                ' The two listed radio types get no "FMB" entry. Every other type gets all six
                ' modes.
                Case Main.RadioType.BR330T, Main.RadioType.BCD396T
                    .Items.AddRange("Auto", "AM", "FM", "NFM", "WFM")
                Case Else
                    .Items.AddRange("Auto", "AM", "FM", "NFM", "WFM", "FMB")
            End Select
            .Visible = False
        End With
        With lColAtt
            .Name = "Att"
            .HeaderText = "Att."
            .Visible = False
        End With
        'Custom Search Options
        With lColDelay
            .Name = "Delay"
            .HeaderText = "Delay"
            Select Case _RadioType
                ' The listed radio types get only non-negative delays (0 to 5 seconds). Every
                ' other type gets the nine-value list from -10 to 30 seconds.
                Case Main.RadioType.BCT15, Main.RadioType.BR330T, Main.RadioType.BCD396T, Main.RadioType.BCD996T
                    .Items.AddRange("0 Sec.", "1 Sec.", "2 Sec.", "3 Sec.", "4 Sec.", "5 Sec.")
                Case Else
                    .Items.AddRange("-10 Sec.", "-5 Sec.", "-2 Sec.", "0 Sec.", "1 Sec.", "2 Sec.", "5 Sec.", "10 Sec.", "30 Sec.")
            End Select
            .Visible = False
        End With
        With lColDataSkip
            .Name = "DataSkip"
            .HeaderText = "Data Skip"
            .Visible = False
        End With
        With lColHoldTime
            .Name = "HoldTime"
            .HeaderText = "Hold Time"
            lTxtBox = String.Empty
            lValue = 0
            ' Builds "0 Sec." through "255 Sec.", 256 items. This matches the " Sec." suffix that
            ' the download appends to the raw hold value.
            Do
                lTxtBox &= lValue & " Sec.,"
                lValue += 1
            Loop Until lValue > 255
            ' Drops the final comma so that Split does not yield an empty last item.
            lTxtBox = lTxtBox.Remove(lTxtBox.Length - 1, 1)
            .Items.AddRange(Split(lTxtBox, ","))
            .Visible = False
        End With
        With lColLockout
            .Name = "Lockout"
            .HeaderText = "Lockout"
            .Visible = False
        End With
        With lColCChOnly
            .Name = "CCHOnly"
            .HeaderText = "C-Ch Only"
            .Visible = False
        End With
        With lColP25Mode
            .Name = "P25Mode"
            .HeaderText = "P25 Mode"
            ' Radio types not listed here get an empty P25 Mode list. Download still writes text
            ' into the cell.
            Select Case _RadioType
                Case Main.RadioType.BCD396T, Main.RadioType.BCD996T
                    .Items.AddRange("Auto", "Manual", "Default")
            End Select
            .Visible = False
        End With
        With lColP25Threshold
            .Name = "P25Threshold"
            .HeaderText = "P25 Threshold"
            Select Case _RadioType
                Case Main.RadioType.BCD396T, Main.RadioType.BCD996T
                    lTxtBox = String.Empty
                    lValue = 0
                    ' Threshold choices are the bare numbers 0 through 63, 64 items, with no
                    ' suffix, the same as the raw field.
                    Do
                        lTxtBox &= lValue & ","
                        lValue += 1
                    Loop Until lValue > 63
                    lTxtBox = lTxtBox.Remove(lTxtBox.Length - 1, 1)
                    .Items.AddRange(Split(lTxtBox, ","))
            End Select
            .Visible = False
        End With
        With lColQuickKey
            .Name = "QuickKey"
            .HeaderText = "Quick Key"
            Select Case _RadioType
                Case Main.RadioType.BCT15, Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996T, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2
                    ' "None" followed by 0 to 99 gives 101 items. Download turns the radio's "."
                    ' into "None" so that it matches this first item.
                    lTxtBox = "None,"
                    lValue = 0
                    Do
                        lTxtBox &= lValue & ","
                        lValue += 1
                    Loop Until lValue > 99
                    lTxtBox = lTxtBox.Remove(lTxtBox.Length - 1, 1)
                    .Items.AddRange(Split(lTxtBox, ","))
            End Select
            .Visible = False
        End With
        With lColStartupKey
            .Name = "StartupKey"
            .HeaderText = "Startup Key"
            Select Case _RadioType
                Case Main.RadioType.BCT15, Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996T, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2
                    lTxtBox = "None,"
                    ' Replace turns 10 into "0", so the list reads None, 1 to 9, then 0. This
                    ' matches the key codes the radio sends.
                    For lValue = 1 To 10
                        lTxtBox &= lValue.ToString.Replace("10", "0") & ","
                    Next
                    lTxtBox = lTxtBox.Remove(lTxtBox.Length - 1, 1)
                    .Items.AddRange(Split(lTxtBox, ","))
            End Select
            .Visible = False
        End With
        With lColRecord
            .Name = "Record"
            .HeaderText = "Record"
            .Visible = False
        End With
        With lColNumberTag
            .Name = "NumberTag"
            .DataPropertyName = "NumberTag"
            .HeaderText = "Number Tag"
            Select Case _RadioType
                Case Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2, Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                    lTxtBox = "None,"
                    ' "None" followed by 0 to 999 gives 1001 items. Download fills this column
                    ' from response field 18, which has NONE rewritten to "None".
                    For lValue = 0 To 999
                        lTxtBox &= lValue & ","
                    Next
                    lTxtBox = lTxtBox.Remove(lTxtBox.Length - 1, 1)
                    .Items.AddRange(Split(lTxtBox, ","))
            End Select
            .Visible = False
        End With
        With lColAGCAnalog
            .Name = "AGCAnalog"
            .HeaderText = "AGC Analog"
            .Visible = False
        End With
        With lColAGCDigital
            .Name = "AGCDigital"
            .HeaderText = "AGC Digital"
            .Visible = False
        End With
        With lColDigitalWaiting
            .Name = "P25Waiting"
            ' Only the header text changes with the radio type. The column name stays "P25Waiting"
            ' for every type.
            Select Case _RadioType
                Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2, Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                    .HeaderText = "Digital Waiting"
                Case Else
                    .HeaderText = "P25 Waiting"
            End Select
            Select Case _RadioType
                ' Items are "0 ms" to "1000 ms" in 100 ms steps. Download appends " ms" to the raw
                ' field, and upload strips it again.
                Case Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2, Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                    .Items.AddRange("0 ms", "100 ms", "200 ms", "300 ms", "400 ms", "500 ms", "600 ms", "700 ms", "800 ms", "900 ms", "1000 ms")
            End Select
            .Visible = False
        End With
        With lColCChOnlyBandPlan
            .Name = "CChOnlyBandPlan"
            .HeaderText = "C-Ch"
            .Visible = False
        End With
        ' Rows.Add in DLCustomSearchGrid and the Cells(n) reads in Button1_Click depend on this
        ' exact order. For example, Cells(2) is SearchStatus and Cells(21) is P25Waiting.
        ' Inserting or reordering a column here shifts every later field.
        With DataGridView12
            .Columns.Add(lColNum)
            .Columns.Add(lColSearchName)
            .Columns.Add(lColSearchStatus)
            .Columns.Add(lColLowerFreq)
            .Columns.Add(lColUpperFreq)
            .Columns.Add(lColSteps)
            .Columns.Add(lColModulation)
            .Columns.Add(lColAtt)
            'Custom Search Options
            .Columns.Add(lColDelay)
            .Columns.Add(lColDataSkip)
            .Columns.Add(lColHoldTime)
            .Columns.Add(lColLockout)
            .Columns.Add(lColCChOnly)
            .Columns.Add(lColP25Mode)
            .Columns.Add(lColP25Threshold)
            .Columns.Add(lColQuickKey)
            .Columns.Add(lColStartupKey)
            .Columns.Add(lColRecord)
            .Columns.Add(lColNumberTag)
            .Columns.Add(lColAGCAnalog)
            .Columns.Add(lColAGCDigital)
            .Columns.Add(lColDigitalWaiting)
            .Columns.Add(lColCChOnlyBandPlan)
            ' Sets the on-screen order only; cell indices keep the order of addition. Lockout is
            ' given display slot 5 but remains hidden.
            .Columns("Num").DisplayIndex = 0
            .Columns("SearchName").DisplayIndex = 1
            .Columns("SearchStatus").DisplayIndex = 2
            .Columns("LowerFrequency").DisplayIndex = 3
            .Columns("UpperFrequency").DisplayIndex = 4
            .Columns("Lockout").DisplayIndex = 5
        End With

    End Sub
    ''' <summary>
    ''' First sends CSG for the lockout flags, then sends CSP once for each search 1 to 10. Each
    ''' accepted reply becomes one grid row whose values are rewritten to match the column items.
    ''' </summary>
    Private Sub DLCustomSearchGrid()
        Dim i As Integer
        Dim lQueryResult As String = String.Empty
        Dim lSplitResult() As String
        Dim lSearchCChOnly As String = String.Empty
        Dim lSearchDataSkip As String = String.Empty
        Dim lSearchLockouts As String = String.Empty
        Dim lSearchWaiting As String = String.Empty
        Try
            ' Only one database object is prepared. If DynDB_B is set, DynDB_D is ignored even
            ' when both exist.
            If DynDB_B IsNot Nothing Then
                DynDB_B.DLULPrepare(1)
            ElseIf DynDB_D IsNot Nothing Then
                DynDB_D.DLULPrepare(1)
            End If
            ' A CSG reply's field 1 is a string of one flag digit per search, read later by
            ' position with Mid.
            lQueryResult = fMain.TxrxSerialPortDLULModes("CSG" & vbCr)
            lSplitResult = lQueryResult.Split(","c)
            If lSplitResult(0) = "CSG" Then
                If lSplitResult.Length > 1 Then
                    lSearchLockouts = lSplitResult(1)
                    ' Swaps 0 and 1 using "2" as a temporary digit, so the grid shows the inverse
                    ' of the radio's flag. For example, "0110000000" becomes "1001111111".
                    lSearchLockouts = lSearchLockouts.Replace("0", "2")
                    lSearchLockouts = lSearchLockouts.Replace("1", "0")
                    lSearchLockouts = lSearchLockouts.Replace("2", "1")
                End If
            End If
            For i = 1 To 10
                ' Search 10 is requested as "0". Inserting the loop number right after the four
                ' characters "CSP," makes field 1 the row number 1 to 10 and shifts the radio's
                ' own fields to index 2 onward. A reply shorter than four characters makes Insert
                ' throw, which ends the loop at the Catch.
                lQueryResult = fMain.TxrxSerialPortDLULModes("CSP," & i.ToString.Replace("10", "0") & vbCr).Insert(4, i.ToString & ",")
                lSplitResult = lQueryResult.Split(","c)
                If lSplitResult(0) = "CSP" Then
                    lSearchCChOnly = "None"
                    ' Trailing fields 18 to 21 are read only when the reply is long enough. Field
                    ' 18 defaults to "None" when it is absent.
                    If lSplitResult.Length > 18 Then lSearchCChOnly = lSplitResult(18).Replace("NONE", "None")
                    If lSplitResult.Length > 19 Then lSearchDataSkip = lSplitResult(19)
                    If lSplitResult.Length > 21 Then lSearchWaiting = lSplitResult(21) & " ms"
                    ' A reply with 18 or fewer fields adds no row, so the grid can end up with
                    ' fewer than ten rows.
                    If lSplitResult.Length > 17 Then
                        ' Values fill cells by position. Cell 2 takes the lockout digit at the
                        ' position given by the row number, so row 3 reads character 3. The step
                        ' replacements run longest first, so "10000" becomes "100K" before the
                        ' "1000" rule could make it "10K0", and "1250" becomes "12.5K". The
                        ' remaining fields get " Sec." or " ms" added, or have AUTO, MAN, DFLT and
                        ' the dot mapped to the item strings.
                        DataGridView12.Rows.Add(lSplitResult(1), lSplitResult(2), ToBool(Mid(lSearchLockouts, CInt(lSplitResult(1)), 1)), FormatFreq(lSplitResult(3)), FormatFreq(lSplitResult(4)), lSplitResult(5).Replace("AUTO", "Auto").Replace("5000", "50K").Replace("10000", "100K").Replace("1500", "15K").Replace("2500", "25K").Replace("1000", "10K").Replace("1250", "12.5K").Replace("2000", "20K").Replace("500", "5K").Replace("625", "6.25K").Replace("750", "7.5K").Replace("833", "8.33K").Replace("900", "9K"), lSplitResult(6).Replace("AUTO", "Auto"), ToBool(lSplitResult(7)), lSplitResult(8) & " Sec.", ToBool(lSplitResult(9)), lSplitResult(10) & " Sec.", ToBool(lSplitResult(11)), ToBool(lSplitResult(12)), lSplitResult(13).Replace("AUTO", "Auto").Replace("MAN", "Manual").Replace("DFLT", "Default"), lSplitResult(14), lSplitResult(15).Replace(".", "None"), lSplitResult(16).Replace(".", "None"), ToBool(lSplitResult(17)), lSearchCChOnly, ToBool(lSearchDataSkip), ToBool(If(lSplitResult.Length > 20, lSplitResult(20), Nothing)), lSearchWaiting)
                    End If
                End If
            Next
        Catch lException As Exception
        End Try
        ' Cleanup sits outside the Try, so it runs even after a swallowed exception. Rows added
        ' before the failure stay in the grid.
        If DynDB_B IsNot Nothing Then
            DynDB_B.DLULCleanup(True)
        ElseIf DynDB_D IsNot Nothing Then
            DynDB_D.DLULCleanup(True)
        End If
    End Sub
    ''' <summary>
    ''' Writes the grid back to the radio by sending one CSG for the lockout flags and then one CSP
    ''' per grid row. The CSP field layout depends on _RadioType. It exits before any preparation if
    ''' either fMain.Allow check returns False.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Both Allow checks must pass, in this order. The second check is not reached when the
        ' first fails.
        If fMain.Allow(1, Nothing) = False Then Exit Sub
        If fMain.Allow(4, Nothing) = False Then Exit Sub
        ' Prepares with mode 2, where the download used 1. Cleanup at the end uses the same object
        ' choice.
        If DynDB_B IsNot Nothing Then
            DynDB_B.DLULPrepare(2)
        ElseIf DynDB_D IsNot Nothing Then
            DynDB_D.DLULPrepare(2)
        End If
        Dim lCMDString As String = String.Empty
        ' Joins the SearchStatus cell of every row into one digit string, in grid row order. This
        ' order lines up with the search numbers only when the rows are still in download order.
        For Each lRow As DataGridViewRow In DataGridView12.Rows
            lCMDString &= ToBoolString(lRow.Cells(2).Value)
        Next
        ' Same three-step swap as the download. A grid digit of "1" goes back to the radio as "0",
        ' restoring the radio's own polarity.
        lCMDString = lCMDString.Replace("0", "2")
        lCMDString = lCMDString.Replace("1", "0")
        lCMDString = lCMDString.Replace("2", "1")
        ' CSG is skipped when the grid has no rows.
        If lCMDString <> String.Empty Then
            fMain.TxrxSerialPortDLULModes("CSG," & lCMDString & vbCr) 'Custom search lock out frequency setting
        End If
        ' Radio types not named in any case below send no CSP command, only the CSG above.
        Select Case _RadioType
            Case Main.RadioType.BCT15, Main.RadioType.BCD996T
                For Each lRow As DataGridViewRow In DataGridView12.Rows
                    ' Sends the number, name and 15 settings up to the Record cell (17), with no
                    ' trailing fields. In the step mapping "5K" is replaced last, because
                    ' replacing it earlier would turn "6.25K" into "6.2500" and "12.5K" into
                    ' "12.500". This branch has no "9K" rule, so a "9K" cell is sent as text.
                    ' FormatFreq2 handles the frequency cells that the download passed through
                    ' FormatFreq.
                    fMain.TxrxSerialPortDLULModes("CSP," & CStr(lRow.Cells(0).Value).Replace("10", "0") & "," & CStr(lRow.Cells(1).Value) & "," & FormatFreq2(lRow.Cells(3).Value) & "," & FormatFreq2(lRow.Cells(4).Value) & "," _
                                  & CStr(lRow.Cells(5).Value).Replace("Auto", "AUTO").Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("10K", "1000").Replace("12.5K", "1250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") & "," _
                                  & CStr(lRow.Cells(6).Value).Replace("Auto", "AUTO") & "," _
                                  & ToBoolString(lRow.Cells(7).Value) & "," _
                                  & CStr(lRow.Cells(8).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(9).Value) & "," _
                                  & CStr(lRow.Cells(10).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(11).Value) & "," _
                                  & ToBoolString(lRow.Cells(12).Value) & "," _
                                  & CStr(lRow.Cells(13).Value).Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT") & "," _
                                  & CStr(lRow.Cells(14).Value) & "," _
                                  & CStr(lRow.Cells(15).Value).Replace("None", ".") & "," _
                                  & CStr(lRow.Cells(16).Value).Replace("None", ".") & "," _
                                & ToBoolString(lRow.Cells(17).Value) & vbCr) 'No C-Ch Only feature on BCT15
                Next
            ' Stops after the P25 Threshold cell (14). Quick Key, Startup Key and Record are not
            ' sent for these radio types.
            Case Main.RadioType.BR330T, Main.RadioType.BCD396T
                For Each lRow As DataGridViewRow In DataGridView12.Rows
                    fMain.TxrxSerialPortDLULModes("CSP," & CStr(lRow.Cells(0).Value).Replace("10", "0") & "," & CStr(lRow.Cells(1).Value) & "," & FormatFreq2(lRow.Cells(3).Value) & "," & FormatFreq2(lRow.Cells(4).Value) & "," _
                                  & CStr(lRow.Cells(5).Value).Replace("Auto", "AUTO").Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") & "," _
                                  & CStr(lRow.Cells(6).Value).Replace("Auto", "AUTO") & "," _
                                  & ToBoolString(lRow.Cells(7).Value) & "," _
                                  & CStr(lRow.Cells(8).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(9).Value) & "," _
                                  & CStr(lRow.Cells(10).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(11).Value) & "," _
                                  & ToBoolString(lRow.Cells(12).Value) & "," _
                                  & CStr(lRow.Cells(13).Value).Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT") & "," _
                                  & CStr(lRow.Cells(14).Value) & vbCr)
                Next
            ' Sends through cell 18, with NONE restored from "None", then three empty fields in
            ' place of the cells 19 to 21 data.
            Case Main.RadioType.BC346XT, Main.RadioType.BC346XTC
                For Each lRow As DataGridViewRow In DataGridView12.Rows
                    fMain.TxrxSerialPortDLULModes("CSP," & CStr(lRow.Cells(0).Value).Replace("10", "0") & "," & CStr(lRow.Cells(1).Value) & "," & FormatFreq2(lRow.Cells(3).Value) & "," & FormatFreq2(lRow.Cells(4).Value) & "," _
                                  & CStr(lRow.Cells(5).Value).Replace("Auto", "AUTO").Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") & "," _
                                  & CStr(lRow.Cells(6).Value).Replace("Auto", "AUTO") & "," _
                                  & ToBoolString(lRow.Cells(7).Value) & "," _
                                  & CStr(lRow.Cells(8).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(9).Value) & "," _
                                  & CStr(lRow.Cells(10).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(11).Value) & "," _
                                  & ToBoolString(lRow.Cells(12).Value) & "," _
                                  & CStr(lRow.Cells(13).Value).Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT") & "," _
                                  & CStr(lRow.Cells(14).Value) & "," _
                                  & CStr(lRow.Cells(15).Value).Replace("None", ".") & "," _
                                  & CStr(lRow.Cells(16).Value).Replace("None", ".") & "," _
                                & ToBoolString(lRow.Cells(17).Value) & "," _
                                & CStr(lRow.Cells(18).Value).Replace("None", "NONE") & "," _
                                & String.Empty & "," _
                                & String.Empty & "," _
                                & String.Empty & vbCr)
                Next
            ' Sends all 21 settings, including the two flags in cells 19 and 20 and the waiting
            ' time in cell 21 with " ms" removed.
            Case Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2, Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                For Each lRow As DataGridViewRow In DataGridView12.Rows
                    fMain.TxrxSerialPortDLULModes("CSP," & CStr(lRow.Cells(0).Value).Replace("10", "0") & "," & CStr(lRow.Cells(1).Value) & "," & FormatFreq2(lRow.Cells(3).Value) & "," & FormatFreq2(lRow.Cells(4).Value) & "," _
                                  & CStr(lRow.Cells(5).Value).Replace("Auto", "AUTO").Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") & "," _
                                  & CStr(lRow.Cells(6).Value).Replace("Auto", "AUTO") & "," _
                                  & ToBoolString(lRow.Cells(7).Value) & "," _
                                  & CStr(lRow.Cells(8).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(9).Value) & "," _
                                  & CStr(lRow.Cells(10).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(11).Value) & "," _
                                  & ToBoolString(lRow.Cells(12).Value) & "," _
                                  & CStr(lRow.Cells(13).Value).Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT") & "," _
                                  & CStr(lRow.Cells(14).Value) & "," _
                                  & CStr(lRow.Cells(15).Value).Replace("None", ".") & "," _
                                  & CStr(lRow.Cells(16).Value).Replace("None", ".") & "," _
                                   & ToBoolString(lRow.Cells(17).Value) & "," _
                                  & CStr(lRow.Cells(18).Value).Replace("None", "NONE") & "," _
                                  & ToBoolString(lRow.Cells(19).Value) & "," _
                                  & ToBoolString(lRow.Cells(20).Value) & "," _
                                  & CStr(lRow.Cells(21).Value).Replace(" ms", String.Empty) & vbCr)
                Next
            ' Same layout as the 346 case: cells up to 18, then three empty trailing fields.
            Case Main.RadioType.BCT15X
                For Each lRow As DataGridViewRow In DataGridView12.Rows
                    fMain.TxrxSerialPortDLULModes("CSP," & CStr(lRow.Cells(0).Value).Replace("10", "0") & "," & CStr(lRow.Cells(1).Value) & "," & FormatFreq2(lRow.Cells(3).Value) & "," & FormatFreq2(lRow.Cells(4).Value) & "," _
                                  & CStr(lRow.Cells(5).Value).Replace("Auto", "AUTO").Replace("6.25K", "625").Replace("7.5K", "750").Replace("8.33K", "833").Replace("9K", "900").Replace("10K", "1000").Replace("12.5K", "1250").Replace("15K", "1500").Replace("20K", "2000").Replace("25K", "2500").Replace("50K", "5000").Replace("100K", "10000").Replace("5K", "500") & "," _
                                  & CStr(lRow.Cells(6).Value).Replace("Auto", "AUTO") & "," _
                                  & ToBoolString(lRow.Cells(7).Value) & "," _
                                  & CStr(lRow.Cells(8).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(9).Value) & "," _
                                  & CStr(lRow.Cells(10).Value).Replace(" Sec.", String.Empty) & "," _
                                  & ToBoolString(lRow.Cells(11).Value) & "," _
                                  & ToBoolString(lRow.Cells(12).Value) & "," _
                                  & CStr(lRow.Cells(13).Value).Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT") & "," _
                                  & CStr(lRow.Cells(14).Value) & "," _
                                  & CStr(lRow.Cells(15).Value).Replace("None", ".") & "," _
                                  & CStr(lRow.Cells(16).Value).Replace("None", ".") & "," _
                                   & ToBoolString(lRow.Cells(17).Value) & "," _
                                  & CStr(lRow.Cells(18).Value).Replace("None", "NONE") & "," _
                                  & String.Empty & "," _
                                  & String.Empty & "," _
                                  & String.Empty & vbCr)
                Next
        End Select
        ' Always runs when the upload finishes, pairing with the DLULPrepare(2) call at the top.
        If DynDB_B IsNot Nothing Then
            DynDB_B.DLULCleanup(True)
        ElseIf DynDB_D IsNot Nothing Then
            DynDB_D.DLULCleanup(True)
        End If
    End Sub

End Class
