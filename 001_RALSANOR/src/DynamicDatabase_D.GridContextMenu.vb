' Runs the grid's right-click menu actions for the dynamic database form: cut, copy, paste, fill,
' case changes and sorting within one column, plus upload and download of the selected rows.
' Alongside these are helpers that clone rows, renumber INDEX, list columns in display order,
' check imported values and build a per-radio service list. The grid the menu opened on is read
' from ContextMenuStrip2.Tag and the clicked column index from ToolStripSeparator13.Tag, so both
' must be set before any action runs. Editing actions raise Disable_RowChangedFlag while they
' write cells, then clear it and call UpdateCaption(False). Option Compare Text makes every "="
' and Select Case string test in this file case-insensitive; String.Equals, Contains and EndsWith
' are not affected.
Option Compare Text

Imports System.ComponentModel
Imports System.Text.RegularExpressions

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ''' <summary>
    ''' Filled by SetupServiceList for the current Main._RadioType and replaced with a new list on
    ''' each call.
    ''' </summary>
    Private ServiceList As List(Of String)

    ''' <summary>
    ''' Its Tag holds the grid the menu was opened on. Each action reads it with DirectCast, so a
    ''' Tag of any other type throws.
    ''' </summary>
    Friend WithEvents ContextMenuStrip2 As DMContextMenuStrip
    ''' <summary>
    ''' Its Tag stores the index of the column under the cursor when the menu opened.
    ''' CommonContextMenuItem and SortColumn both read it as the target column.
    ''' </summary>
    Friend WithEvents ToolStripSeparator13 As DMToolStripSeparator
    ''' <summary>
    ''' Column layout source for GetColumnsSortedByDisplayIndex.
    ''' </summary>
    Friend WithEvents MyDataGridView_D_TP1 As MyDataGridView_D

    ''' <summary>
    ''' Action selects the operation and is matched case-insensitively. Only selected cells in the
    ''' column of the first selected cell are touched, and rows are visited in ascending index
    ''' order, so Fill Series numbers rows from top to bottom whatever order they were selected in.
    ''' An unknown Action changes no cells but still reaches FinishEdits and the caption update.
    ''' </summary>
    Private Sub CommonContextMenuItem(ByVal Action As String)
        Try
            Dim DGV As MyDataGridView_D = DirectCast(ContextMenuStrip2.Tag, MyDataGridView_D)

            ' An empty selection leaves through Exit Sub before the flag is raised, which also
            ' skips FinishEdits and UpdateCaption below.
            If DGV.SelectedCells.Count - 1 < 0 Then Exit Sub

            ' Cells selected in other columns are ignored, because every later test compares
            ' against this single column.
            Dim ColumnIndex As Integer = DGV.SelectedCells.Item(0).ColumnIndex

            ' Check if Cursor click over selected cells column
            If CType(ToolStripSeparator13.Tag, Integer) <> ColumnIndex Then
                ' Exits before any state changes, so a click on another column leaves the grid
                ' untouched.
                Common_PS_RF.Message(Me, "Move cursor over selected cells column" & vbCr & vbCr & "Try Again", False)
                Exit Sub
            End If

            ' The sentinel ends up as the smallest selected row index in ColumnIndex. Fill Down and
            ' Fill Series read their source value from that row.
            Dim TopMostRowIndex As Integer = 999999999
            Dim ClipboardString As System.Text.StringBuilder = Nothing
            Dim TempSplit() As String = Nothing
            Dim TempString As String = String.Empty
            ' Marks that Fill Series has not yet parsed its start value. It is replaced on the
            ' first editable row.
            Dim Count As Integer = -9999999
            Dim Value As String = String.Empty
            Dim Suffix As String = String.Empty
            Dim DigitCount As Integer

            ' Raised before the first cell write and cleared only after FinishEdits at the end of
            ' the method.
            Disable_RowChangedFlag = True

            Dim SelectedCells As DataGridViewSelectedCellCollection = DGV.SelectedCells

            ' Find TopMostRowIndex
            For Each DataGridViewCell As DataGridViewCell In SelectedCells
                ' Example: if rows 5, 3 and 8 are selected in the column, TopMostRowIndex becomes
                ' 3.
                If DataGridViewCell.ColumnIndex = ColumnIndex AndAlso DataGridViewCell.RowIndex < TopMostRowIndex Then TopMostRowIndex = DataGridViewCell.RowIndex
            Next

            ' The clipboard is read once and the same text goes into every selected cell.
            ' Multi-line text is not split across rows.
            If Action = "Paste" Then
                ' Get Clipboard String
                Dim dataObj As IDataObject
                dataObj = Clipboard.GetDataObject
                ' Without a text format, TempString stays empty and the Paste branch writes
                ' nothing.
                If dataObj.GetDataPresent(DataFormats.Text) Then
                    TempString = CStr(dataObj.GetData(DataFormats.Text))
                    TempString = TempString.Replace("""", String.Empty).Trim
                End If
            End If

            For RowIndex As Integer = 0 To DGV.Rows.Count - 1
                If SelectedCells.Contains(DGV.Item(ColumnIndex, RowIndex)) = True Then
                    Select Case Action
                        ' Read-only cells are neither copied nor reset. Editable cells are copied,
                        ' then set to a fixed per-column value, and columns not named below keep
                        ' their value.
                        Case "Cut"
                            ' Check column read only property
                            If DGV.Item(ColumnIndex, RowIndex).ReadOnly = False Then
                                ' Add a new empty string builder object
                                Dim StringToClipboard As String = DGV.Item(ColumnIndex, RowIndex).Value.ToString()
                                ' Created only on demand, so ClipboardString stays Nothing when
                                ' nothing was cut or copied, and the clipboard is then left alone.
                                If ClipboardString Is Nothing Then ClipboardString = New Text.StringBuilder()
                                ClipboardString.Append(StringToClipboard & vbCr)

                                ' The Boolean value type is tested before any column name, so a
                                ' Boolean column resets to False whatever it is called.
                                If DGV.Columns(ColumnIndex).ValueType.ToString() = "System.Boolean" Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = False

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("ALT") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "Off|Auto"

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("ALT_COLOR") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "White|Off"

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("D_WAITING") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "400 ms"

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("MOD") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "Auto"

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("FRQ") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "0.0000"

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("CTCSS_DCS") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "Off"

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("AUDIO_TYPE") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "0||False|"

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("DLY") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "2 Sec."

                                ElseIf DGV.Columns(ColumnIndex).Name.Equals("VOL_OFFSET") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = "0"

                                ElseIf DGV.Columns(ColumnIndex).Name.Contains("NAME") Then
                                    DGV.Item(ColumnIndex, RowIndex).Value = String.Empty

                                End If
                            End If

                        ' Unlike Cut, Copy also takes read-only cells. Each value is followed by
                        ' vbCr, and the last separator is removed after the loop.
                        Case "Copy"
                            ' Add a new empty string builder object
                            Dim StringToClipboard As String = DGV.Item(ColumnIndex, RowIndex).Value.ToString()
                            If ClipboardString Is Nothing Then ClipboardString = New Text.StringBuilder()
                            ClipboardString.Append(StringToClipboard & vbCr)

                        Case "Paste"
                            ' Check coumn read only property
                            If DGV.Item(ColumnIndex, RowIndex).ReadOnly = True Then
                                ' Do Nothing

                            Else
                                ' Check that value isn't empty
                                If String.IsNullOrEmpty(TempString) Then
                                    ' Do Nothing

                                Else
                                    ' After lowering, only "true", "on" and "1" give True. Any
                                    ' other text, for example "yes", stores False.
                                    If DGV.Columns(ColumnIndex).ValueType.ToString() = "System.Boolean" Then
                                        TempString = TempString.ToLower()

                                        If TempString = "true" OrElse TempString = "on" OrElse TempString = "1" Then
                                            DGV.Item(ColumnIndex, RowIndex).Value = True
                                        Else
                                            DGV.Item(ColumnIndex, RowIndex).Value = False
                                        End If

                                        ' ALT Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("ALT") OrElse DGV.Columns(ColumnIndex).Name.Equals("ALT_COLOR") Then
                                        ' Accepts text with exactly one "|" only. For example,
                                        ' "Off|Auto" is stored and "a|b|c" is skipped.
                                        TempSplit = TempString.Split(CChar("|"))
                                        If TempSplit.Length = 2 Then
                                            DGV.Item(ColumnIndex, RowIndex).Value = TempSplit(0) & "|" & TempSplit(1)
                                        End If

                                        ' D_WAITING Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("D_WAITING") Then
                                        ' Lowering first lets "400 MS" pass the " ms" test and be
                                        ' stored as "400 ms". TempString stays lowered for the
                                        ' later rows too.
                                        TempString = TempString.ToLower()
                                        If TempString.EndsWith(" ms") Then DGV.Item(ColumnIndex, RowIndex).Value = TempString

                                        ' MOD Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("MOD") Then
                                        ' EndsWith is case-sensitive here. A value ending in "o",
                                        ' "M" or "B" is stored unchanged; for example, "Auto",
                                        ' "NFM" and "FMB" pass, while "auto" ends in "o" and
                                        ' passes as well.
                                        If TempString.EndsWith("o") = True OrElse TempString.EndsWith("M") = True OrElse TempString.EndsWith("B") = True Then
                                            DGV.Item(ColumnIndex, RowIndex).Value = TempString
                                        End If

                                        ' FRQ Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("FRQ") Then
                                        ' Val reads only "." as a decimal point, so the culture's
                                        ' separator is swapped first. Val stops at the first
                                        ' character it cannot read and gives 0 for none. For
                                        ' example, "145.5 MHz" becomes 145.5 and is formatted with
                                        ' four decimals as "145.5000".
                                        TempString = Format(Val(TempString.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")), "0.0000")
                                        If General.ValidateFrequency(TempString) Then
                                            DGV.Item(ColumnIndex, RowIndex).Value = TempString
                                        End If

                                        ' CTCSS_DCS Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("CTCSS_DCS") Then
                                        ' Check Clipboard content received from other program types not support by database program (Not Validated)
                                        DGV.Item(ColumnIndex, RowIndex).Value = TempString

                                        ' AUDIO_TYPE Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("AUDIO_TYPE") Then
                                        ' Requires exactly four "|"-separated parts, such as
                                        ' "0||False|". The text is then stored unchanged.
                                        TempSplit = TempString.Split(CChar("|"))
                                        If TempSplit.Length = 4 Then
                                            DGV.Item(ColumnIndex, RowIndex).Value = TempString
                                        End If

                                        ' DLY Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("DLY") Then
                                        ' Strips units and spaces, so "-5 Sec." becomes "-5". Only
                                        ' the nine listed values are accepted, and they are stored
                                        ' with " Sec." appended.
                                        TempString = Regex.Replace(TempString, "[^0-9-]", String.Empty) ' Keep Digits and Minus Sign only
                                        If TempString = "-10" OrElse TempString = "-5" OrElse TempString = "-2" OrElse TempString = "0" _
                                        OrElse TempString = "1" OrElse TempString = "2" OrElse TempString = "5" OrElse TempString = "10" _
                                        OrElse TempString = "30" Then
                                            DGV.Item(ColumnIndex, RowIndex).Value = TempString & " Sec."
                                        End If

                                        ' VOL_OFFSET Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("VOL_OFFSET") Then
                                        ' "+3 dB" reduces to "3". Values from -3 to 3 that pass
                                        ' Common_PS_RF.IsNumericStr are stored.
                                        TempString = Regex.Replace(TempString, "[^0-9-]", String.Empty) ' Keep Digits and Minus Sign only
                                        If Common_PS_RF.IsNumericStr(TempString) Then
                                            If CInt(TempString) > -4 AndAlso CInt(TempString) < 4 Then
                                                DGV.Item(ColumnIndex, RowIndex).Value = TempString
                                            End If
                                        End If

                                        ' ALL NAME Columns
                                    ElseIf DGV.Columns(ColumnIndex).Name.Contains("NAME") Then
                                        ' Mid keeps at most Main.MaxTextLength characters; shorter
                                        ' text is stored whole.
                                        DGV.Item(ColumnIndex, RowIndex).Value = Mid(TempString, 1, Main.MaxTextLength)

                                        ' NOTE Column
                                    ElseIf DGV.Columns(ColumnIndex).Name.Equals("NOTE") Then
                                        DGV.Item(ColumnIndex, RowIndex).Value = TempString

                                    End If
                                End If
                            End If

                        ' Each editable selected cell gets the value of the topmost selected cell,
                        ' and the top cell is rewritten with its own value. The source is read
                        ' even when that source cell is read-only.
                        Case "Fill Down"
                            ' Check coumn read only property
                            If DGV.Item(ColumnIndex, RowIndex).ReadOnly = False Then
                                DGV.Item(ColumnIndex, RowIndex).Value = DGV.Item(ColumnIndex, TopMostRowIndex).Value
                            End If

                        ' On the first editable row, the top cell's text is split into a prefix
                        ' and its trailing run of characters that Common_PS_RF.IsNumericStr
                        ' accepts. That number is then written to each editable row and
                        ' incremented.
                        Case "Fill Series"
                            ' Check coumn read only property
                            If DGV.Item(ColumnIndex, RowIndex).ReadOnly = False Then
                                If Count = -9999999 Then
                                    Suffix = String.Empty

                                    Dim LastNonNumericCharPosition As Integer = -1
                                    ' Example: "Ch09" gives Value "Ch", Suffix "09", Count 9 and
                                    ' DigitCount 2, so the rows get "Ch09", "Ch10", "Ch11". For
                                    ' "Tower" there are no digits, so Count and DigitCount are 1,
                                    ' giving "Tower1", "Tower2". For "12", Value is empty, giving
                                    ' "12", "13".
                                    TempString = DGV.Item(ColumnIndex, TopMostRowIndex).Value.ToString.TrimEnd() ' Remove Right Side spaces
                                    For i As Integer = TempString.Length - 1 To 0 Step -1
                                        If Common_PS_RF.IsNumericStr(TempString(i)) = True Then
                                            Suffix = TempString(i) & Suffix ' reverse
                                        Else
                                            LastNonNumericCharPosition = i
                                            Exit For
                                        End If
                                    Next
                                    Value = TempString.Substring(0, LastNonNumericCharPosition + 1)
                                    ' A digit run too long for an Integer fails TryParse and takes
                                    ' the no-digits path.
                                    If Integer.TryParse(Suffix, 1) = True Then
                                        Count = CInt(Suffix)
                                        DigitCount = Suffix.Length
                                    Else ' No Digits Found
                                        Count = 1
                                        DigitCount = 1
                                    End If
                                End If
                                If Count > -1 Then
                                    ' PadLeft only adds zeros and never cuts, so "Ch99" continues
                                    ' as "Ch100". The joined text passes through
                                    ' General.LimitTextTagsLength before it is stored.
                                    DGV.Item(ColumnIndex, RowIndex).Value = General.LimitTextTagsLength(Value & CStr(Count).PadLeft(DigitCount, CChar("0")))
                                    Count += 1
                                End If
                            End If

                        Case "Proper Case"
                            ' Check coumn read only property
                            If DGV.Item(ColumnIndex, RowIndex).ReadOnly = False Then
                                Dim ConvertThisString As String = DGV.Item(ColumnIndex, RowIndex).Value.ToString
                                ' ProperCase capitalises the first letter of each word and
                                ' lowercases the rest, so "NEW YORK PD" becomes "New York Pd".
                                DGV.Item(ColumnIndex, RowIndex).Value = StrConv(ConvertThisString, VbStrConv.ProperCase)
                            End If

                        Case "Upper Case"
                            ' Check coumn read only property
                            If DGV.Item(ColumnIndex, RowIndex).ReadOnly = False Then
                                Dim ConvertThisString As String = DGV.Item(ColumnIndex, RowIndex).Value.ToString
                                DGV.Item(ColumnIndex, RowIndex).Value = ConvertThisString.ToUpper
                            End If

                        Case "Lower Case"
                            ' Check coumn read only property
                            If DGV.Item(ColumnIndex, RowIndex).ReadOnly = False Then
                                Dim ConvertThisString As String = DGV.Item(ColumnIndex, RowIndex).Value.ToString
                                DGV.Item(ColumnIndex, RowIndex).Value = ConvertThisString.ToLower
                            End If

                    End Select
                End If
            Next

            ' If Cut/Copy save Clipboard content
            If ClipboardString IsNot Nothing Then
                ' Drops the vbCr after the last value, so copying A and B puts "A" vbCr "B" on the
                ' clipboard.
                If ClipboardString.Length > 1 Then ClipboardString.Length -= 1  ' strip last separator
                Clipboard.SetDataObject(ClipboardString.ToString)
            End If

        Catch ex As Exception
            ' Cells already written before the exception keep their new values.
            Common_PS_RF.Message(Me, ex.Message, False)
        End Try

        ' Errors inside the Try are reported, and edits are still committed and the flag still
        ' cleared after a failure part way through.
        FinishEdits()

        Disable_RowChangedFlag = False
        UpdateCaption(False)
    End Sub

    ''' <summary>
    ''' Sorts the rows visible through the grid's DataView by the clicked column. Each row's values
    ''' are copied into detached clones, the clones are sorted with DataGridViewRowSortCustom_D, and
    ''' the sorted values are written back over the same view rows in position order. Rows stay in
    ''' the table; only their contents move, and INDEX is renumbered afterwards.
    ''' </summary>
    Private Sub SortColumn(SortDirection As ComponentModel.ListSortDirection)
        Main.fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        ' Processes pending messages so the wait cursor is shown before the work starts.
        Application.DoEvents()

        Try
            ' Sort the corrent column selected rows
            Dim DGV As MyDataGridView_D = DirectCast(ContextMenuStrip2.Tag, MyDataGridView_D)
            Dim dv As DataView = CType(DGV.DataSource, DataView)
            Dim ColumnHeaderName As String = DGV.Columns(CType(ToolStripSeparator13.Tag, Integer)).DataPropertyName

            ' Add a temp datatable
            Dim DataTable As New List(Of DataRow)
            For i As Integer = 0 To dv.Count - 1
                ' Clones are needed because the write-back below overwrites the view rows. Sorting
                ' references to the live rows would overwrite values that had not yet been read.
                DataTable.Add(CloneDataRow(dv(i).Row))
            Next

            ' Sort the temp datatable
            DataTable.Sort(New DataGridViewRowSortCustom_D(ColumnHeaderName, SortDirection))

            ' Update the main grid datasource
            Disable_RowChangedFlag = True
            ' The flag is raised only for the write-back. Each row's column updates are grouped
            ' between BeginEdit and EndEdit.
            For i As Integer = 0 To dv.Count - 1
                dv(i).BeginEdit()

                ' Loop through the columns
                For ii As Integer = 0 To dv.Table.Columns.Count - 1
                    ' INDEX is copied along with the other columns, which is why it must be
                    ' renumbered afterwards.
                    dv(i)(dv.Table.Columns(ii).ColumnName) = DataTable(i)(dv.Table.Columns(ii).ColumnName)
                Next

                dv(i).EndEdit()
            Next

            ' Renumber the INDEX column
            ReIndexDataView(dv)


        Catch ex As Exception
            Common_PS_RF.Message(Me, ex.Message, False)
        End Try

        ' Outside the Try, so the flag and the cursors are restored even after an error.
        Disable_RowChangedFlag = False
        UpdateCaption(False)
        Main.fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Sends or fetches the channel rows selected in the grid. Each grid row is mapped to a data
    ''' row by adding an offset taken from the view's RowFilter. On Error Resume Next makes any
    ''' runtime error here continue with the next statement.
    ''' </summary>
    Private Sub UploadDownloadSelectedRows(ByVal Action As String)
        On Error Resume Next
        Dim DGV As MyDataGridView_D = DirectCast(ContextMenuStrip2.Tag, MyDataGridView_D)
        If DGV.SelectedCells.Count - 1 < 0 Then Exit Sub
        Dim dv As DataView = CType(DGV.DataSource, DataView)
        Dim RF As String() = dv.RowFilter.Split(CChar(" "))
        ' The offset is the third space-separated token of the filter. A filter such as "X > 200"
        ' gives 200, so grid row 0 maps to RowIndex 200.
        Dim Index As Integer = CInt(RF(2))

        Select Case Action
            Case "Upload"
                DLULPrepare(1)
                Dim TempRow As System.Text.StringBuilder = WriteChannels()
                ' WriteChannels output is split into lines with empty lines dropped. The full set
                ' of lines is handed to ULChannlesHelper for each selected row.
                Dim TempX As String() = TempRow.ToString.Split(Common_PS_RF.CrLfStringSplit, StringSplitOptions.RemoveEmptyEntries)

                For DGV_RowNum As Integer = 0 To DGV.Rows.Count - 1
                    For DGV_ColumnNum As Integer = 0 To DGV.Columns.Count - 1
                        ' The Exit For after the first selected cell means each row is sent once,
                        ' however many of its cells are selected.
                        If DGV.Rows(DGV_RowNum).Cells(DGV_ColumnNum).Selected = True Then
                            Dim RowIndex As Integer = DGV_RowNum + Index
                            ' Once the cancel flag is set, no later row is passed to the helper,
                            ' although the outer loop still runs through the remaining rows.
                            If Main.DLULCancelFlag = True Then Exit For
                            ' Processes pending messages between rows, which keeps the form
                            ' responsive and lets the cancel flag change mid-run.
                            Application.DoEvents()
                            ULChannlesHelper(RowIndex, TempX)
                            Exit For
                        End If
                    Next
                Next
                DLULCleanup(False)

            Case "Download"
                DLULPrepare(2)

                ' Collects the downloaded lines. ProcessChannels applies them only after
                ' DLULCleanup has run.
                Dim TempList As New List(Of String)
                For DGV_RowNum As Integer = 0 To DGV.Rows.Count - 1
                    For DGV_ColumnNum As Integer = 0 To DGV.Columns.Count - 1
                        If DGV.Rows(DGV_RowNum).Cells(DGV_ColumnNum).Selected = True Then
                            Dim RowIndex As Integer = DGV_RowNum + Index
                            If Main.DLULCancelFlag = True Then Exit For
                            Application.DoEvents()
                            DLChannlesHelper(RowIndex, TempList)
                            Exit For
                        End If
                    Next
                Next
                DLULCleanup(False)
                ProcessChannels(TempList, False)

        End Select
    End Sub

    ''' <summary>
    ''' NewRow gives a row with the same table schema that is not added to Rows, and ItemArray
    ''' copies the values into it.
    ''' </summary>
    Private Function CloneDataRow(ByVal DataRow As DataRow) As DataRow
        Dim Table As DataTable = DataRow.Table
        Dim NewRow As DataRow = Table.NewRow()
        NewRow.ItemArray = DataRow.ItemArray
        Return NewRow
    End Function

    ''' <summary>
    ''' Sets INDEX to position plus the RowFilter offset plus 1, so with an offset of 200 the rows
    ''' become 201, 202 and so on. A filter with fewer than three tokens throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private Sub ReIndexDataView(ByVal DV As DataView)
        Dim RF As String() = DV.RowFilter.Split(CChar(" "))
        For i As Integer = 0 To DV.Count - 1
            DV.Item(i).Item("INDEX") = i + CInt(RF(2)) + 1
        Next
    End Sub

    ''' <summary>
    ''' Each column becomes a pair: its DisplayIndex as the key and {DataPropertyName, HeaderText}
    ''' as the value. The list is built in collection order and then reordered by the
    ''' ListKeyValuePair comparer.
    ''' </summary>
    Public Function GetColumnsSortedByDisplayIndex() As List(Of KeyValuePair(Of Integer, String()))
        Dim ColumnsList As New List(Of KeyValuePair(Of Integer, String()))
        For Each Column As DataGridViewColumn In MyDataGridView_D_TP1.Columns
            ColumnsList.Add(New KeyValuePair(Of Integer, String()) _
                           (Column.DisplayIndex, New String() {Column.DataPropertyName, Column.HeaderText}))
        Next
        ' Sort the list by DisplayIndex
        Call ColumnsList.Sort(New ListKeyValuePair)

        ' Return the list
        Return ColumnsList
    End Function

    ''' <summary>
    ''' Type is matched case-insensitively. Any Type other than NAME, FRQ or MOD returns Nothing.
    ''' </summary>
    Private Function ValidateImport(ByVal Type As String, ByVal ValueIn As String) As String

        Select Case Type
            Case "NAME"
                Dim ValueOut As String = String.Empty
                ' Empty or whitespace-only names become an empty string. Other names keep their
                ' first 16 characters untrimmed. A Nothing ValueIn throws at Trim.
                If String.IsNullOrEmpty(ValueIn.Trim) Then
                Else
                    ValueOut = Mid(ValueIn, 1, 16)
                End If
                Return ValueOut

            Case "FRQ"
                Dim ValueOut As String = "0.0000"
                ' Only the presence of "." is checked: "146" becomes "0.0000", while "146.5" and
                ' "abc.d" are returned unchanged.
                If ValueIn.Contains(".") = False Then Return ValueOut
                Return ValueIn

            Case "MOD"
                Dim ValueOut As String = "Auto"
                ' Membership is tested case-insensitively and the result is returned uppercased:
                ' "nfm" gives "NFM", and "usb" falls back to "Auto".
                Select Case ValueIn.ToUpper
                    Case "AM", "NFM", "FM", "WFM", "FMB"
                        Return ValueIn.ToUpper
                End Select
                Return ValueOut

        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds 25 entries for BCD160DN, 26 for BCD260DN, 22 for UBCD160DN and 23 for UBCD260DN. Any
    ''' other radio type leaves an empty list. Each 260 variant repeats its 160 list in the same
    ''' order and adds "Ham Radio 23cm" at the end.
    ''' </summary>
    Private Sub SetupServiceList()
        ServiceList = New List(Of String)

        Select Case Main._RadioType
            Case Main.RadioType.BCD160DN
                ServiceList.Add("Air Band 25k")
                ServiceList.Add("Air Band 8.33k")
                ServiceList.Add("CB Radio AM")
                ServiceList.Add("CB Radio FM")
                ServiceList.Add("FM Broadcast")
                ServiceList.Add("FRS/GMRS/MURS")
                ServiceList.Add("Ham Radio 10m")
                ServiceList.Add("Ham Radio 6m")
                ServiceList.Add("Ham Radio 2m")
                ServiceList.Add("Ham Radio 1.25m")
                ServiceList.Add("Ham Radio 70cm")
                ServiceList.Add("Ham Radio 33cm")
                ServiceList.Add("Marine USA")
                ServiceList.Add("Marine Canada")
                ServiceList.Add("Marine INTL")
                ServiceList.Add("Media")
                ServiceList.Add("Military Air")
                ServiceList.Add("Pub.Safety LOW")
                ServiceList.Add("Pub.Safety HI")
                ServiceList.Add("Pub.Safety UHF")
                ServiceList.Add("Pub.Safety 800")
                ServiceList.Add("Racing")
                ServiceList.Add("Railroad STD")
                ServiceList.Add("Railroad SPLT")
                ServiceList.Add("Railroad Data")

            Case Main.RadioType.BCD260DN
                ServiceList.Add("Air Band 25k")
                ServiceList.Add("Air Band 8.33k")
                ServiceList.Add("CB Radio AM")
                ServiceList.Add("CB Radio FM")
                ServiceList.Add("FM Broadcast")
                ServiceList.Add("FRS/GMRS/MURS")
                ServiceList.Add("Ham Radio 10m")
                ServiceList.Add("Ham Radio 6m")
                ServiceList.Add("Ham Radio 2m")
                ServiceList.Add("Ham Radio 1.25m")
                ServiceList.Add("Ham Radio 70cm")
                ServiceList.Add("Ham Radio 33cm")
                ServiceList.Add("Marine USA")
                ServiceList.Add("Marine Canada")
                ServiceList.Add("Marine INTL")
                ServiceList.Add("Media")
                ServiceList.Add("Military Air")
                ServiceList.Add("Pub.Safety LOW")
                ServiceList.Add("Pub.Safety HI")
                ServiceList.Add("Pub.Safety UHF")
                ServiceList.Add("Pub.Safety 800")
                ServiceList.Add("Racing")
                ServiceList.Add("Railroad STD")
                ServiceList.Add("Railroad SPLT")
                ServiceList.Add("Railroad Data")
                ServiceList.Add("Ham Radio 23cm")

            ' This list and the UBCD260DN list put "Air Band 8.33k" before "Air Band 25k", the
            ' reverse of the BCD lists.
            Case Main.RadioType.UBCD160DN
                ServiceList.Add("Air Band 8.33k")
                ServiceList.Add("Air Band 25k")
                ServiceList.Add("CB Radio AM")
                ServiceList.Add("CB Radio FM")
                ServiceList.Add("CB Radio UK")
                ServiceList.Add("CB Radio Poland")
                ServiceList.Add("Church Radio NL")
                ServiceList.Add("DMR 446")
                ServiceList.Add("dPMR")
                ServiceList.Add("Emergency")
                ServiceList.Add("Freenet")
                ServiceList.Add("Ham Radio 10m")
                ServiceList.Add("Ham Radio 6m")
                ServiceList.Add("Ham Radio 4m")
                ServiceList.Add("Ham Radio 2m")
                ServiceList.Add("Ham Radio 70cm")
                ServiceList.Add("LPD")
                ServiceList.Add("Marine EU")
                ServiceList.Add("Marine UK")
                ServiceList.Add("Military Air")
                ServiceList.Add("Mosque UK")
                ServiceList.Add("PMR")

            Case Main.RadioType.UBCD260DN
                ServiceList.Add("Air Band 8.33k")
                ServiceList.Add("Air Band 25k")
                ServiceList.Add("CB Radio AM")
                ServiceList.Add("CB Radio FM")
                ServiceList.Add("CB Radio UK")
                ServiceList.Add("CB Radio Poland")
                ServiceList.Add("Church Radio NL")
                ServiceList.Add("DMR 446")
                ServiceList.Add("dPMR")
                ServiceList.Add("Emergency")
                ServiceList.Add("Freenet")
                ServiceList.Add("Ham Radio 10m")
                ServiceList.Add("Ham Radio 6m")
                ServiceList.Add("Ham Radio 4m")
                ServiceList.Add("Ham Radio 2m")
                ServiceList.Add("Ham Radio 70cm")
                ServiceList.Add("LPD")
                ServiceList.Add("Marine EU")
                ServiceList.Add("Marine UK")
                ServiceList.Add("Military Air")
                ServiceList.Add("Mosque UK")
                ServiceList.Add("PMR")
                ServiceList.Add("Ham Radio 23cm")

        End Select

    End Sub

End Class
