' Handles the form's grid and tab events and builds the conventional-channel table. Three tab
' handlers each write the selected page's name into the shared LastTabSelected_D, so whichever
' fires last sets it. The frequency add, remove and clear buttons keep DataGridViewLockout and
' DataGridViewIFX as lists of distinct four-decimal frequency strings and update their count
' labels. SetupChannelTable picks a column layout from _RadioType and then fills DtConvFreqs with
' one numbered row per channel. Option Compare Text makes every string "=" and "<>" comparison in
' this file ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports System.Text
Imports System.Drawing.Text
Imports System.Web

Partial Public Class DynamicDatabase_D
    Inherits BaseForm
    ''' <summary>
    ''' Holds the conventional-channel table. SetupChannelTable replaces it with a new instance
    ''' whose columns depend on _RadioType.
    ''' </summary>
    Public Overridable Property DtConvFreqs As DataTable

    ''' <summary>
    ''' Collect the clicked row's cell values on Mouse down event
    ''' </summary>
    ''' <param name="sender">MyDataGridView_D object</param>
    ''' <param name="e">MouseEventArgs</param>
    Private Sub MyDataGridView_D_TP1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Finds the row under the pointer and joins that row's cell values into StrBuilder,
        ' separated by commas. Any exception raised on the way is swallowed by the empty Catch.
        Dim grid As MyDataGridView_D = CType(sender, MyDataGridView_D)
        Dim StrBuilder As StringBuilder = New StringBuilder()

        Try
            With grid

                ' HitTest takes the event's coordinates, which are relative to the grid control.
                Dim hti As DataGridView.HitTestInfo = .HitTest(e.X, e.Y)

                ' A RowIndex of -1 means the click landed on a header or on empty space, so
                ' nothing is collected.
                If hti.RowIndex = -1 Then
                    Exit Try
                End If

                Dim cells As DataGridViewCellCollection = .Rows(hti.RowIndex).Cells

                For Each cell As DataGridViewCell In cells
                    ' Each value gets a comma after it, so the builder always ends with one extra
                    ' separator.
                    StrBuilder.Append(cell.Value.ToString() + ",")
                Next

                ' Cuts the trailing comma. For example, cells "5" and "Fire" build "5,Fire," and
                ' end as "5,Fire".
                StrBuilder.Length -= 1

            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' On the Settings and ScanBanks pages the form is resized and the five row-editing menu items
    ''' are disabled. Any other page turns all five back on.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If TabControl1.SelectedTab Is TabPageSettings OrElse TabControl1.SelectedTab Is TabPageScanBanks Then
            ReSize1()
            CopyPasteMenuItem.Enabled = False
            DeleteMenuItem.Enabled = False
            GetClipboardMenuItem.Enabled = False
            MoveSelectedRowsDownMenuItem.Enabled = False
            MoveSelectedRowsUpMenuItem.Enabled = False
        Else
            CopyPasteMenuItem.Enabled = True
            DeleteMenuItem.Enabled = True
            GetClipboardMenuItem.Enabled = True
            MoveSelectedRowsDownMenuItem.Enabled = True
            MoveSelectedRowsUpMenuItem.Enabled = True

        End If

        ' The Is Nothing = False test guards against a page with no name before it is stored.
        If TabControl1.SelectedTab.Name Is Nothing = False Then
            LastTabSelected_D = TabControl1.SelectedTab.Name
        End If

    End Sub

    Private Sub TabControlChannels_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' SelectedTab is Nothing when the control has no pages, so the name is read only after
        ' this check.
        If TabControlChannels.SelectedTab IsNot Nothing Then

            If TabControlChannels.SelectedTab.Name Is Nothing = False Then
                LastTabSelected_D = TabControlChannels.SelectedTab.Name
            End If

        End If

    End Sub

    Private Sub TabControlSettings_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' ReSize1 runs here only while the outer control shows Settings or ScanBanks, the same
        ' condition used in TabControl1_SelectedIndexChanged.
        If TabControl1.SelectedTab Is TabPageSettings OrElse TabControl1.SelectedTab Is TabPageScanBanks Then
            ReSize1()
        End If

        If TabControlSettings.SelectedTab IsNot Nothing Then

            If TabControlSettings.SelectedTab.Name Is Nothing = False Then
                LastTabSelected_D = TabControlSettings.SelectedTab.Name
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds the typed frequency to the lockout grid. Input that is not numeric is dropped without a
    ''' message. Input that is out of range shows a message and puts focus back in the text box.
    ''' </summary>
    Private Sub Button905_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        TextBox904.Text = TextBox904.Text.Trim

        If IsNumericStr(TextBox904.Text) = False Then
            Exit Sub
        End If

        ' The value is formatted to four decimals before it is validated, so the range check and
        ' the stored value use the same text. For example, "151.1" becomes "151.1000".
        If ValidateFrequency(Format(Val(TextBox904.Text), "0.0000")) = False Then

            Message(Me, TextBox904.Text + " " + MessageFrequencyRange(), False)
            TextBox904.Focus()
            Exit Sub
        End If

        ' Every row added here holds this formatted text, so the duplicate check can compare
        ' strings. Typed values "151.1" and "151.10" both match a stored "151.1000".
        Dim Freq As String = Format(Val(TextBox904.Text), "0.0000")

        Dim FoundFreq As Boolean

        For Each Row As DataGridViewRow In DataGridViewLockout.Rows
            If CStr(Row.Cells("Frequency").Value.ToString) = Freq Then
                FoundFreq = True
                Exit For
            End If
        Next

        If FoundFreq = True Then
            Message(Me, Freq + vbCr + vbCr + "Frequency already added", False)
            Exit Sub
        End If

        ' Rows.Add with one value fills only the first column.
        DataGridViewLockout.Rows.Add(Freq)
        DataGridViewLockout.ClearSelection()

        ' The label shows the total row count after each add, remove or clear.
        Label902.Text = "Count: " + CStr(DataGridViewLockout.Rows.Count)

        ' The box is emptied only after a successful add. Rejected input stays in the box for
        ' editing.
        TextBox904.Text = String.Empty

    End Sub

    Private Sub Button907_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Removes every row in the current selection, then clears the selection and refreshes the
        ' count.
        For Each row As DataGridViewRow In DataGridViewLockout.SelectedRows
            DataGridViewLockout.Rows.Remove(row)
        Next

        DataGridViewLockout.ClearSelection()
        Label902.Text = "Count: " + CStr(DataGridViewLockout.Rows.Count)

    End Sub

    Private Sub Button908_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Empties the lockout grid, so the label reads "Count: 0".
        DataGridViewLockout.Rows.Clear()
        Label902.Text = "Count: " + CStr(DataGridViewLockout.Rows.Count)

    End Sub

    Private Sub Button1001_Click(sender As System.Object, e As System.EventArgs)

        ResetDefaultBandGrid()

    End Sub

    ''' <summary>
    ''' Works the same way as Button905_Click, but for DataGridViewIFX, TextBox1204 and Label1202,
    ''' with the same formatting, range check and duplicate check.
    ''' </summary>
    Private Sub Button1205_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        TextBox1204.Text = TextBox1204.Text.Trim()

        If IsNumericStr(TextBox1204.Text) = False Then
            Exit Sub
        End If

        If ValidateFrequency(Format(Val(TextBox1204.Text), "0.0000")) = False Then

            Message(Me, TextBox1204.Text + " " + MessageFrequencyRange(), False)
            TextBox1204.Focus()
            Exit Sub
        End If

        Dim Freq As String = Format(Val(TextBox1204.Text), "0.0000")

        Dim FoundFreq As Boolean

        For Each Row As DataGridViewRow In DataGridViewIFX.Rows
            If CStr(Row.Cells("Frequency").Value.ToString) = Freq Then
                FoundFreq = True
                Exit For
            End If
        Next

        If FoundFreq = True Then
            Message(Me, Freq + vbCr + vbCr + "Frequency already added", False)
            Exit Sub
        End If

        DataGridViewIFX.Rows.Add(Freq)
        DataGridViewIFX.ClearSelection()

        Label1202.Text = "Count: " + CStr(DataGridViewIFX.Rows.Count)

        TextBox1204.Text = String.Empty

    End Sub

    Private Sub Button1207_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        For Each row As DataGridViewRow In DataGridViewIFX.SelectedRows
            DataGridViewIFX.Rows.Remove(row)
        Next

        DataGridViewIFX.ClearSelection()
        Label1202.Text = "Count: " + CStr(DataGridViewIFX.Rows.Count)

    End Sub

    Private Sub Button1208_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DataGridViewIFX.Rows.Clear()
        Label1202.Text = "Count: " + CStr(DataGridViewIFX.Rows.Count)

    End Sub

    Private Sub DataGridViewScanBanks_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        ' Only the four listed radio types have bank tab pages to rename. For every other type
        ' this handler does nothing.
        Select Case _RadioType

            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN

                Dim TP As TabPage = Nothing

                ' Only edits to column 1 rename a tab. Rows 0 to 9 map to TabPageBank1 through
                ' TabPageBank10, and any other row leaves TP as Nothing.
                If e.ColumnIndex = 1 Then

                    Select Case e.RowIndex

                        Case 0 : TP = TabPageBank1
                        Case 1 : TP = TabPageBank2
                        Case 2 : TP = TabPageBank3
                        Case 3 : TP = TabPageBank4
                        Case 4 : TP = TabPageBank5
                        Case 5 : TP = TabPageBank6
                        Case 6 : TP = TabPageBank7
                        Case 7 : TP = TabPageBank8
                        Case 8 : TP = TabPageBank9
                        Case 9 : TP = TabPageBank10
                    End Select

                    If TP Is Nothing = False Then

                        ' A trimmed, non-empty cell value becomes the tab title. For example, "
                        ' Fire " typed in row 2 makes TabPageBank3 read "3: Fire".
                        If DataGridViewScanBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing = False AndAlso DataGridViewScanBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim <> String.Empty Then
                            TP.Text = CStr(e.RowIndex + 1) + ": " + DataGridViewScanBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim
                        Else
                            ' A blank or missing value restores the default title, for example "3:
                            ' Bank 3" for row 2.
                            TP.Text = CStr(e.RowIndex + 1) + ": " + "Bank " & CStr(e.RowIndex + 1)
                        End If

                    End If

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Buttons 1 to 8 work in pairs: the odd-numbered button passes True to CheckBoxes and the
    ''' even-numbered one passes False. The pairs cover the scan-bank, search-bank, service-list and
    ''' custom-band grids.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

        CheckBoxes(True, DataGridViewScanBanks)

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)

        CheckBoxes(False, DataGridViewScanBanks)

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)

        CheckBoxes(True, DataGridViewSearchBanks)

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs)

        CheckBoxes(False, DataGridViewSearchBanks)

    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs)

        CheckBoxes(True, DataGridViewServiceList)

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs)

        CheckBoxes(False, DataGridViewServiceList)

    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs)

        CheckBoxes(True, DataGridViewCustomBands)

    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs)

        CheckBoxes(False, DataGridViewCustomBands)

    End Sub

    ''' <summary>
    ''' Checks all six boxes CheckBox216 through CheckBox221. Button221_Click clears the same six.
    ''' </summary>
    Private Sub Button220_Click(sender As System.Object, e As System.EventArgs)

        CheckBox216.Checked = True
        CheckBox217.Checked = True
        CheckBox218.Checked = True
        CheckBox219.Checked = True
        CheckBox220.Checked = True
        CheckBox221.Checked = True

    End Sub

    Private Sub Button221_Click(sender As System.Object, e As System.EventArgs)

        CheckBox216.Checked = False
        CheckBox217.Checked = False
        CheckBox218.Checked = False
        CheckBox219.Checked = False
        CheckBox220.Checked = False
        CheckBox221.Checked = False

    End Sub

    ''' <summary>
    ''' Builds a fresh DtConvFreqs with the column set for the current _RadioType, then adds
    ''' MaxChannels rows numbered from 1. If _RadioType matches no case, DtConvFreqs keeps its
    ''' previous table and the rows are appended to it.
    ''' </summary>
    Private Sub SetupChannelTable()

        Select Case _RadioType

            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT

                ' This layout has ten columns. LOUT, PRI and RECORD are Boolean and the rest are
                ' strings.
                Dim Index As System.Data.DataColumn = New DataColumn("INDEX", GetType(System.String))
                Dim NAME_COL As System.Data.DataColumn = New DataColumn("NAME", GetType(System.String))
                Dim FRQ As System.Data.DataColumn = New DataColumn("FRQ", GetType(System.String))
                Dim [MOD] As System.Data.DataColumn = New DataColumn("MOD", GetType(System.String))
                Dim CTCSS_DCS As System.Data.DataColumn = New DataColumn("CTCSS_DCS", GetType(System.String))
                Dim DLY As System.Data.DataColumn = New DataColumn("DLY", GetType(System.String))
                Dim LOUT As System.Data.DataColumn = New DataColumn("LOUT", GetType(System.Boolean))
                Dim PRI As System.Data.DataColumn = New DataColumn("PRI", GetType(System.Boolean))
                Dim RECORD As System.Data.DataColumn = New DataColumn("RECORD", GetType(System.Boolean))
                Dim NOTE As System.Data.DataColumn = New DataColumn("NOTE", GetType(System.String))

                ' Creating a new table drops all columns and rows from any earlier call.
                DtConvFreqs = New DataTable("ConventionalFreqs")
                DtConvFreqs.Columns.Add(Index)
                DtConvFreqs.Columns.Add(NAME_COL)
                DtConvFreqs.Columns.Add(FRQ)
                DtConvFreqs.Columns.Add([MOD])
                DtConvFreqs.Columns.Add(CTCSS_DCS)
                DtConvFreqs.Columns.Add(DLY)
                DtConvFreqs.Columns.Add(LOUT)
                DtConvFreqs.Columns.Add(PRI)
                DtConvFreqs.Columns.Add(RECORD)
                DtConvFreqs.Columns.Add(NOTE)

            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN

                ' This layout has twenty-one columns in the order they are added below. INDEX,
                ' NAME, FRQ, MOD and CTCSS_DCS appear in both layouts, but their column positions
                ' differ.
                Dim Index As System.Data.DataColumn = New DataColumn("INDEX", GetType(System.String))
                Dim NAME_COL As System.Data.DataColumn = New DataColumn("NAME", GetType(System.String))
                Dim FRQ As System.Data.DataColumn = New DataColumn("FRQ", GetType(System.String))
                Dim [MOD] As System.Data.DataColumn = New DataColumn("MOD", GetType(System.String))
                Dim DLY As System.Data.DataColumn = New DataColumn("DLY", GetType(System.String))
                Dim AUDIO_TYPE As System.Data.DataColumn = New DataColumn("AUDIO_TYPE", GetType(System.String))
                Dim CTCSS_DCS As System.Data.DataColumn = New DataColumn("CTCSS_DCS", GetType(System.String))
                Dim TLOCK As System.Data.DataColumn = New DataColumn("TLOCK", GetType(System.Boolean))
                Dim D_CODE As System.Data.DataColumn = New DataColumn("D_CODE", GetType(System.String))
                Dim LOUT As System.Data.DataColumn = New DataColumn("LOUT", GetType(System.Boolean))
                Dim PRI As System.Data.DataColumn = New DataColumn("PRI", GetType(System.Boolean))
                Dim ATT As System.Data.DataColumn = New DataColumn("ATT", GetType(System.Boolean))
                Dim RECORD As System.Data.DataColumn = New DataColumn("RECORD", GetType(System.Boolean))
                Dim ALT As System.Data.DataColumn = New DataColumn("ALT", GetType(System.String))
                ' The column is named "ALTL", not "ALT_LOCK", so code that reads rows must use
                ' "ALTL".
                Dim ALT_LOCK As System.Data.DataColumn = New DataColumn("ALTL", GetType(System.String))
                Dim ALT_COLOR As System.Data.DataColumn = New DataColumn("ALT_COLOR", GetType(System.String))
                Dim ALT_PATTERN As System.Data.DataColumn = New DataColumn("ALT_PATTERN", GetType(System.String))
                Dim D_WAITING As System.Data.DataColumn = New DataColumn("D_WAITING", GetType(System.String))
                Dim VOL_OFFSET As System.Data.DataColumn = New DataColumn("VOL_OFFSET", GetType(System.String))
                Dim DMR_SLOT As System.Data.DataColumn = New DataColumn("DMR_SLOT", GetType(System.String))
                Dim NOTE As System.Data.DataColumn = New DataColumn("NOTE", GetType(System.String))

                DtConvFreqs = New DataTable("ConventionalFreqs")
                DtConvFreqs.Columns.Add(Index)
                DtConvFreqs.Columns.Add(NAME_COL)
                DtConvFreqs.Columns.Add(FRQ)
                DtConvFreqs.Columns.Add([MOD])
                DtConvFreqs.Columns.Add(DLY)
                DtConvFreqs.Columns.Add(AUDIO_TYPE)
                DtConvFreqs.Columns.Add(CTCSS_DCS)
                DtConvFreqs.Columns.Add(TLOCK)
                DtConvFreqs.Columns.Add(D_CODE)
                DtConvFreqs.Columns.Add(LOUT)
                DtConvFreqs.Columns.Add(PRI)
                DtConvFreqs.Columns.Add(ATT)
                DtConvFreqs.Columns.Add(RECORD)
                DtConvFreqs.Columns.Add(ALT)
                DtConvFreqs.Columns.Add(ALT_LOCK)
                DtConvFreqs.Columns.Add(ALT_COLOR)
                DtConvFreqs.Columns.Add(ALT_PATTERN)
                DtConvFreqs.Columns.Add(D_WAITING)
                DtConvFreqs.Columns.Add(VOL_OFFSET)
                DtConvFreqs.Columns.Add(DMR_SLOT)
                DtConvFreqs.Columns.Add(NOTE)

        End Select

        ' Disable_RowChangedFlag is True only while the placeholder rows are added and is reset
        ' once the loop ends.
        Disable_RowChangedFlag = True

        ' Each new row gets only its INDEX, and every other column stays null. With MaxChannels at
        ' 500, INDEX runs from "1" to "500", stored as strings because the column is typed String.
        For Index As Integer = 1 To MaxChannels

            Dim ROW As System.Data.DataRow = DtConvFreqs.NewRow
            ROW("INDEX") = Index
            DtConvFreqs.Rows.Add(ROW)
        Next

        Disable_RowChangedFlag = False

    End Sub

End Class
