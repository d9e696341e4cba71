' Context-menu actions for the channel grids of DynamicDatabase_D: clipboard cut/copy/paste, fill
' down, fill series, case changes, single-column sorting, and upload or download of the selected
' rows, plus import validation and the per-radio service list. Each grid action reads the target
' grid from ContextMenuStrip2.Tag and the clicked column from ToolStripSeparator13.Tag. The edits
' run with Disable_RowChangedFlag set to True and end with FinishEdits and UpdateCaption. Option
' Compare Text makes the = and Select Case string tests in this file case-insensitive, but
' .Equals, Contains and EndsWith keep their own case-sensitive rules.
Option Compare Text
Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ' ReSharper disable once InconsistentNaming

    Private Sub CommonContextMenuItem(ByVal Action As String)
        ' Any exception in the Try is shown with Common_PS_RF.Message, and the cleanup after End
        ' Try still runs. The early Returns leave the sub directly, so they skip FinishEdits and
        ' UpdateCaption.
        Try
            Dim MyDataGridView As MyDataGridView_D =
                    DirectCast(ContextMenuStrip2.Tag, MyDataGridView_D)
            ' Returns when no cell is selected (Count - 1 < 0 means Count = 0), so
            ' SelectedCells(0) below always exists.
            If MyDataGridView.SelectedCells.Count - 1 < 0 Then Return

            Dim CurrentColumn As Integer = MyDataGridView.SelectedCells(0).ColumnIndex
            ' The column stored in ToolStripSeparator13.Tag must match the column of the first
            ' selected cell. If they differ, the user is asked to retry and nothing is changed.
            If CInt(ToolStripSeparator13.Tag) <> CurrentColumn Then
                Common_PS_RF.Message(Me,
                                     "Move cursor over selected cells column" & ControlChars.Cr &
                                     ControlChars.Cr &
                                     "Try Again", False)
                Return
            End If

            ' This starts above any row index. After the loop it holds the topmost selected row of
            ' CurrentColumn, which is the source for Fill Down and Fill Series.
            Dim MinRowIndex As Integer = 999999999
            Dim Sb As StringBuilder = Nothing 'Holds the values to be put on the clipboard
            Dim SplitTemp_et() As String = Nothing 'Holds  the splited string
            Dim TextBoxValueTemp_et As String = String.Empty
            ' -9999999 is a sentinel meaning the series start has not been parsed yet. The first
            ' editable row in Fill Series replaces it with a real start value.
            Dim FillNumber As Integer = -9999999 'Used so we can tell if we are setting up for a fill series
            Dim TextString_et As String = String.Empty
            Dim PadLength_et As Integer = 0
            Dim NumericString_et As String = String.Empty
            Dim LastNonNumeric_et As Integer
            ' Stays True while cells are written below and is set back to False only after
            ' FinishEdits.
            Disable_RowChangedFlag = True

            Dim Qry As DataGridViewSelectedCellCollection = MyDataGridView.SelectedCells
            For Each DataGridViewCell As DataGridViewCell In Qry
                ' Only cells in CurrentColumn count, so other columns in a multi-column selection
                ' cannot move the source row.
                If DataGridViewCell.ColumnIndex = CurrentColumn AndAlso DataGridViewCell.RowIndex < MinRowIndex Then MinRowIndex = DataGridViewCell.RowIndex
            Next

            If Action = "Paste" Then
                ' Paste reads the clipboard once. The same text then goes into every selected
                ' cell, so a multi-line clipboard is treated as one value, not spread over rows.
                Dim iData As IDataObject = Clipboard.GetDataObject
                'Check if it is Text  
                If iData.GetDataPresent(DataFormats.Text) Then
                    TextBoxValueTemp_et = CStr(iData.GetData(DataFormats.Text))
                    ' All double quotes are removed and the text is trimmed, so "146.52" with
                    ' quotes around it becomes 146.52.
                    TextBoxValueTemp_et = TextBoxValueTemp_et.Replace("""", String.Empty).Trim()
                End If
            End If

            ' Rows are walked top to bottom and each is checked against the selection. Copied text
            ' is therefore in row order, whatever order the cells were selected in.
            For RowNumber As Integer = 0 To MyDataGridView.Rows.Count - 1
                If Qry.Contains(MyDataGridView.Item(CurrentColumn, RowNumber)) Then
                    Select Case Action
                        Case "Cut"
                            ' Read-only cells are neither copied nor cleared by Cut.
                            If Not MyDataGridView.Item(CurrentColumn, RowNumber).ReadOnly Then
                                Dim CopyString As String = MyDataGridView.Item(CurrentColumn, RowNumber).Value.ToString()
                                If Sb Is Nothing Then Sb = New StringBuilder
                                Sb.Append(CopyString & ControlChars.Cr)

                                ' After the value is copied, the cell is reset to its column's
                                ' default. Boolean columns come first, and any column whose name
                                ' contains NAME is emptied. Columns not listed here are copied but
                                ' keep their value.
                                If MyDataGridView.Columns(CurrentColumn).ValueType.ToString = "System.Boolean" Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = False
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("ALT") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "Off|Auto"
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("ALT_COLOR") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "White|Off"
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("D_WAITING") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "400 ms"
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("MOD") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "Auto"
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("FRQ") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "0.0000"
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("CTCSS_DCS") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "Off"
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("AUDIO_TYPE") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "0||False|"
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("DLY") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "2 Sec."
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("VOL_OFFSET") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = "0"
                                ElseIf MyDataGridView.Columns(CurrentColumn).Name.Contains("NAME") Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = String.Empty
                                End If
                            End If
                        Case "Copy"
                            ' Unlike Cut, Copy also takes read-only cells.
                            Dim S As String = MyDataGridView.Item(CurrentColumn, RowNumber).Value.ToString()
                            If Sb Is Nothing Then Sb = New StringBuilder
                            Sb.Append(S & ControlChars.Cr)
                        Case "Paste"
                            If Not MyDataGridView.Item(CurrentColumn, RowNumber).ReadOnly Then
                                ' If the clipboard had no text, or it trimmed to nothing, Paste
                                ' changes no cell.
                                If Not String.IsNullOrEmpty(TextBoxValueTemp_et) Then
                                    If MyDataGridView.Columns(CurrentColumn).ValueType.ToString = "System.Boolean" Then
                                        TextBoxValueTemp_et = TextBoxValueTemp_et.ToLower
                                        ' Only true, on or 1 give True (for example "ON"
                                        ' lowercases to "on"); any other text sets the cell to
                                        ' False.
                                        If TextBoxValueTemp_et = "true" OrElse TextBoxValueTemp_et = "on" OrElse TextBoxValueTemp_et = "1" Then
                                            MyDataGridView.Item(CurrentColumn, RowNumber).Value = True
                                        Else
                                            MyDataGridView.Item(CurrentColumn, RowNumber).Value = False
                                        End If
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("ALT") OrElse MyDataGridView.Columns(CurrentColumn).Name.Equals("ALT_COLOR") Then
                                        ' The pasted text needs exactly two |-separated parts, as
                                        ' in "Off|Auto"; otherwise the cell is left as it was.
                                        SplitTemp_et = TextBoxValueTemp_et.Split(New Char() {"|"c})
                                        If SplitTemp_et.Length = 2 Then MyDataGridView.Item(CurrentColumn, RowNumber).Value = SplitTemp_et(0) & "|" & SplitTemp_et(1)
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("D_WAITING") Then
                                        ' The lowercased text replaces the pasted value for all
                                        ' later rows too, so "400 MS" is stored as "400 ms".
                                        TextBoxValueTemp_et = TextBoxValueTemp_et.ToLower
                                        If TextBoxValueTemp_et.EndsWith(" ms") Then MyDataGridView.Item(CurrentColumn, RowNumber).Value = TextBoxValueTemp_et
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("MOD") Then
                                        ' EndsWith is case-sensitive here. Values such as Auto,
                                        ' AM, NFM, FM, WFM and FMB pass; a lowercase "am" does
                                        ' not.
                                        If TextBoxValueTemp_et.EndsWith("o") OrElse TextBoxValueTemp_et.EndsWith("M") OrElse TextBoxValueTemp_et.EndsWith("B") Then
                                            MyDataGridView.Item(CurrentColumn, RowNumber).Value = TextBoxValueTemp_et
                                        End If
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("FRQ") Then
                                        ' The culture's decimal separator is turned into "." so
                                        ' Val can read it. The number is then formatted to four
                                        ' decimals, so 146.52 becomes 146.5200, and it is stored
                                        ' only if General.ValidateFrequency accepts it.
                                        TextBoxValueTemp_et = Format(Val(TextBoxValueTemp_et.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")), "0.0000")
                                        If General.ValidateFrequency(TextBoxValueTemp_et) Then MyDataGridView.Item(CurrentColumn, RowNumber).Value = TextBoxValueTemp_et
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("CTCSS_DCS") Then
                                        ' CTCSS_DCS text is stored as given, with no check.
                                        MyDataGridView.Item(CurrentColumn, RowNumber).Value = TextBoxValueTemp_et
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("AUDIO_TYPE") Then
                                        SplitTemp_et = TextBoxValueTemp_et.Split(New Char() {"|"c})
                                        ' The text must split into exactly four |-separated parts,
                                        ' like the Cut default "0||False|".
                                        If SplitTemp_et.Length = 4 Then MyDataGridView.Item(CurrentColumn, RowNumber).Value = TextBoxValueTemp_et
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("DLY") Then
                                        ' Everything except digits and minus signs is removed, so
                                        ' "-5 Sec." becomes "-5". Only the listed steps are
                                        ' accepted, and " Sec." is added back.
                                        TextBoxValueTemp_et = Regex.Replace(TextBoxValueTemp_et, "[^0-9-]", String.Empty)
                                        If TextBoxValueTemp_et = "-10" OrElse
                                           TextBoxValueTemp_et = "-5" OrElse
                                           TextBoxValueTemp_et = "-2" OrElse
                                           TextBoxValueTemp_et = "0" OrElse
                                           TextBoxValueTemp_et = "1" OrElse
                                           TextBoxValueTemp_et = "2" OrElse
                                           TextBoxValueTemp_et = "5" OrElse
                                           TextBoxValueTemp_et = "10" OrElse
                                           TextBoxValueTemp_et = "30" Then
                                            MyDataGridView.Item(CurrentColumn, RowNumber).Value = TextBoxValueTemp_et & " Sec."
                                        End If
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("VOL_OFFSET") Then
                                        TextBoxValueTemp_et = Regex.Replace(TextBoxValueTemp_et, "[^0-9-]", String.Empty)
                                        ' After stripping, only whole numbers from -3 to 3 are
                                        ' stored.
                                        If Common_PS_RF.IsNumericStr(TextBoxValueTemp_et) AndAlso CInt(TextBoxValueTemp_et) > -4 AndAlso CInt(TextBoxValueTemp_et) < 4 Then MyDataGridView.Item(CurrentColumn, RowNumber).Value = TextBoxValueTemp_et
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Contains("NAME") Then
                                        MyDataGridView.Item(CurrentColumn, RowNumber).Value = Mid(TextBoxValueTemp_et, 1, Main.MaxTextLength) 'Limit the # of characters
                                    ElseIf MyDataGridView.Columns(CurrentColumn).Name.Equals("NOTE") Then
                                        MyDataGridView.Item(CurrentColumn, RowNumber).Value = TextBoxValueTemp_et
                                    End If
                                End If
                            End If
                        Case "Fill Down"
                            If Not MyDataGridView.Item(CurrentColumn, RowNumber).ReadOnly Then
                                ' Every editable selected cell gets the topmost selected value;
                                ' the source cell is rewritten with its own value.
                                MyDataGridView.Item(CurrentColumn, RowNumber).Value = MyDataGridView.Item(CurrentColumn, MinRowIndex).Value
                            End If
                        Case "Fill Series"
                            If Not MyDataGridView.Item(CurrentColumn, RowNumber).ReadOnly Then
                                ' The start is parsed once, on the first editable selected row. It
                                ' is always read from the topmost selected cell, MinRowIndex, even
                                ' if that cell is read-only.
                                If FillNumber = -9999999 Then
                                    NumericString_et = String.Empty
                                    LastNonNumeric_et = -1
                                    TextBoxValueTemp_et = MyDataGridView.Item(CurrentColumn, MinRowIndex).Value.ToString.TrimEnd
                                    ' Scans backward and collects the run of trailing characters
                                    ' that Common_PS_RF.IsNumericStr accepts, stopping at the
                                    ' first one it rejects. LastNonNumeric_et stays -1 if every
                                    ' character is accepted.
                                    For Z As Integer = TextBoxValueTemp_et.Length - 1 To 0 Step -1 'Go in reverse
                                        If Common_PS_RF.IsNumericStr(CStr(TextBoxValueTemp_et.Chars(Z))) Then
                                            NumericString_et = CStr(TextBoxValueTemp_et.Chars(Z)) & NumericString_et
                                        Else
                                            LastNonNumeric_et = Z
                                            Exit For
                                        End If
                                    Next
                                    ' The prefix is everything before the trailing digits. With
                                    ' LastNonNumeric_et = -1 it is Substring(0, 0), an empty
                                    ' string.
                                    TextString_et = TextBoxValueTemp_et.Substring(0, LastNonNumeric_et + 1)
                                    ' If there are no trailing digits, numbering starts at 1 after
                                    ' the whole text. "Ch" gives "Ch1", "Ch2" and so on.
                                    If Integer.TryParse(NumericString_et, 1) Then
                                        FillNumber = CInt(NumericString_et)
                                        PadLength_et = NumericString_et.Length
                                    Else
                                        FillNumber = 1
                                        PadLength_et = 1
                                    End If
                                End If
                                ' Worked example: "007" has no prefix, starts at 7 and pads to
                                ' length 3, giving "007", "008", "009". The text is passed through
                                ' General.LimitTextTagsLength before padding.
                                If FillNumber > -1 Then
                                    MyDataGridView.Item(CurrentColumn, RowNumber).Value = General.LimitTextTagsLength(TextString_et & CStr(FillNumber)).PadLeft(PadLength_et, "0"c)
                                    FillNumber += 1
                                End If

                            End If
                        Case "Proper Case"
                            If Not MyDataGridView.Item(CurrentColumn, RowNumber).ReadOnly Then
                                Dim ProperCase As String = MyDataGridView.Item(CurrentColumn, RowNumber).Value.ToString
                                MyDataGridView.Item(CurrentColumn, RowNumber).Value = StrConv(ProperCase, VbStrConv.ProperCase)
                            End If
                        Case "Upper Case"
                            If Not MyDataGridView.Item(CurrentColumn, RowNumber).ReadOnly Then
                                Dim UpperCase As String = MyDataGridView.Item(CurrentColumn, RowNumber).Value.ToString
                                MyDataGridView.Item(CurrentColumn, RowNumber).Value = UpperCase.ToUpper
                            End If
                        Case "Lower Case"
                            If Not MyDataGridView.Item(CurrentColumn, RowNumber).ReadOnly Then
                                Dim LowerCase As String = MyDataGridView.Item(CurrentColumn, RowNumber).Value.ToString
                                MyDataGridView.Item(CurrentColumn, RowNumber).Value = LowerCase.ToLower
                            End If
                    End Select
                End If
            Next 'Row Number
            'Copy back to clipboard
            If Sb IsNot Nothing Then
                ' Removes the last ControlChars.Cr, so values are separated by CR with no trailing
                ' one. A builder holding a single character is left as it is.
                If Sb.Length > 1 Then Sb.Length -= 1 'Truncate Behind
                Clipboard.SetDataObject(Sb.ToString)
            End If
        Catch ex As Exception
            Common_PS_RF.Message(Me, ex.Message, False)
        End Try

        ' This is reached after any exception too, since the Catch reports it. An error stops the
        ' remaining rows but leaves earlier changes in place.
        FinishEdits()
        Disable_RowChangedFlag = False
        UpdateCaption(False)
    End Sub

    ''' <summary>
    ''' Sorts the whole view by the clicked column. It does this by rewriting the cell values of the
    ''' existing rows in sorted order, not by moving rows.
    ''' </summary>
    Private Sub SortColumn(ByVal SortDirection As ListSortDirection)
        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor appear before the work starts.
        Application.DoEvents()

        Try
            Dim MyDataGridView As MyDataGridView_D =
                    DirectCast(ContextMenuStrip2.Tag, MyDataGridView_D)
            Dim dv As DataView = DirectCast(MyDataGridView.DataSource, DataView)
            ' The sort key is the data property of the column stored in ToolStripSeparator13.Tag,
            ' not of the selected cells.
            Dim field As String = MyDataGridView.Columns(CInt(ToolStripSeparator13.Tag)).DataPropertyName

            Dim SortedList As New List(Of DataRow)

            For RowNumber As Integer = 0 To dv.Count - 1
                ' The rows are cloned so the sorted list is a separate snapshot. If it held the
                ' live rows, writing row 0 would change values that later rows still need to read.
                SortedList.Add(CloneDataRow(dv.Item(RowNumber).Row))
            Next

            ' The ordering comes from DataGridViewRowSortCustom_D, which is given the field name
            ' and the direction.
            SortedList.Sort(New DataGridViewRowSortCustom_D(field, SortDirection))
            Disable_RowChangedFlag = True
            For RowNumber As Integer = 0 To dv.Count - 1
                dv.Item(RowNumber).BeginEdit()
                For ColumnNumber As Integer = 0 To dv.Table.Columns.Count - 1
                    ' Every column is copied, INDEX included. The INDEX values are then renumbered
                    ' by ReIndexDataView.
                    dv.Item(RowNumber).Item(dv.Table.Columns(ColumnNumber).ColumnName) = SortedList(RowNumber).Item(dv.Table.Columns(ColumnNumber).ColumnName)
                Next

                dv.Item(RowNumber).EndEdit()
            Next

            ' After the values are moved, each row's INDEX is set again from its position in the
            ' view.
            ReIndexDataView(dv)

        Catch ex As Exception
            Common_PS_RF.Message(Me, ex.Message, False)
        End Try
        ' These resets come after the Catch, so the flag and the cursors are restored even when
        ' sorting fails.
        Disable_RowChangedFlag = False
        UpdateCaption(False)
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Sends to or reads from the radio one channel for each grid row that has at least one
    ''' selected cell. With On Error Resume Next, a failing statement is skipped and the loop goes
    ''' on.
    ''' </summary>
    Private Sub UploadDownloadSelectedRows(ByVal Action As String)
        On Error Resume Next

        Dim MyDataGridView As MyDataGridView_D =
                DirectCast(ContextMenuStrip2.Tag, MyDataGridView_D)
        If MyDataGridView.SelectedCells.Count - 1 < 0 Then Return

        Dim dv As DataView = DirectCast(MyDataGridView.DataSource, DataView) 'Get DataView
        ' The third space-separated token of the RowFilter must be an integer offset. For a filter
        ' starting "INDEX > 100", MinValue is 100.
        Dim RowFilter As String() = dv.RowFilter.Split(CChar(" "))
        Dim MinValue As Integer = CInt(RowFilter(2))

        Select Case Action
            Case "Upload"
                DLULPrepare(1)
                Dim Cess As StringBuilder = WriteChannels()
                ' The text from WriteChannels is split into non-empty CRLF lines. Each call to
                ' ULChannlesHelper gets this same array.
                Dim A() As String = Cess.ToString.Split(New String() {ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries)

                For RowNumber As Integer = 0 To MyDataGridView.Rows.Count - 1
                    For ColumnNumber As Integer = 0 To MyDataGridView.Columns.Count - 1
                        If MyDataGridView.Rows(RowNumber).Cells(ColumnNumber).Selected Then
                            ' The channel number is the row position plus the filter offset, so
                            ' row 0 with offset 100 is channel 100.
                            Dim MyChannelNumber As Integer = RowNumber + MinValue
                            ' Exit For leaves only the column loop. After a cancel, the remaining
                            ' rows are still scanned, but none of them is sent.
                            If Main.DLULCancelFlag Then Exit For
                            Application.DoEvents()
                            ULChannlesHelper(MyChannelNumber, A)
                            ' Leaves the column loop after the first selected cell, so a row with
                            ' several selected cells is handled once.
                            Exit For
                        End If
                    Next
                Next
                DLULCleanup(False)
            Case "Download"
                DLULPrepare(2)
                Dim Cess As New List(Of String)

                For RowNumber As Integer = 0 To MyDataGridView.Rows.Count - 1
                    For ColumnNumber As Integer = 0 To MyDataGridView.Columns.Count - 1
                        If MyDataGridView.Rows(RowNumber).Cells(ColumnNumber).Selected Then
                            Dim MyChannelNumber As Integer = RowNumber + MinValue
                            If Main.DLULCancelFlag Then Exit For
                            Application.DoEvents()
                            DLChannlesHelper(MyChannelNumber, Cess)
                            Exit For
                        End If
                    Next
                Next
                DLULCleanup(False)
                ' The collected channel lines are processed only after DLULCleanup has run.
                ProcessChannels(Cess)
        End Select
    End Sub

    ''' <summary>
    ''' Returns a detached row with the same schema and a copy of the values. It is never added to
    ''' the table.
    ''' </summary>
    Private Function CloneDataRow(ByVal DataRow As DataRow) As DataRow
        Dim DataTable As DataTable = DataRow.Table
        Dim NewDataRow As DataRow = DataTable.NewRow()
        NewDataRow.ItemArray = DataRow.ItemArray
        Return NewDataRow
    End Function
    ''' <summary>
    ''' Sets INDEX to position + offset + 1, so with offset 100 the first row in the view gets INDEX
    ''' 101.
    ''' </summary>
    Private Sub ReIndexDataView(ByVal DV As DataView)
        'READ THE RowFilter to get the INDEX OFFSET
        Dim RowFilter As String() = DV.RowFilter.Split(CChar(" "))
        For RowNumber As Integer = 0 To DV.Count - 1
            DV.Item(RowNumber).Item("INDEX") = RowNumber + CInt(RowFilter(2)) + 1
        Next
    End Sub

    ''' <summary>
    ''' Builds pairs of DisplayIndex and {DataPropertyName, HeaderText} for every column of
    ''' MyDataGridView_D_TP1. The list is then ordered with the ListKeyValuePair comparer.
    ''' </summary>
    Public Function GetColumnsSortedByDisplayIndex() As List(Of KeyValuePair(Of Integer, String()))
        Dim Result As New List(Of KeyValuePair(Of Integer, String()))

        For Each column As DataGridViewColumn In MyDataGridView_D_TP1.Columns
            Result.Add(New KeyValuePair(Of Integer, String())(column.DisplayIndex, New String() {column.DataPropertyName, column.HeaderText}))
        Next
        Result.Sort(New ListKeyValuePair)
        Return Result
    End Function

    ''' <summary>
    ''' Cleans one imported field by type. Any type not handled here returns Nothing, the default
    ''' value of an unassigned String function result.
    ''' </summary>
    Private Function ValidateImport(ByVal Type As String, ByVal ValueIn As String) As String
        Select Case Type
            Case "NAME"
                ValidateImport = String.Empty
                ' A blank name becomes empty; any other name is cut to its first 16 characters.
                If Not String.IsNullOrEmpty(ValueIn.Trim) Then ValidateImport = Mid(ValueIn, 1, 16)
            Case "FRQ"
                ValidateImport = "0.0000"
                ' A frequency is kept only if it contains a "."; "146" becomes "0.0000", while
                ' "146.52" is kept as given.
                If ValueIn.Contains(".") Then ValidateImport = ValueIn

            Case "MOD"
                ValidateImport = "Auto"
                ' The mode is matched case-insensitively, so "nfm" is returned as "NFM". Anything
                ' not in the list becomes "Auto".
                Select Case ValueIn.ToUpper
                    Case "AM", "NFM", "FM", "WFM", "FMB"
                        ValidateImport = ValueIn.ToUpper
                End Select
            Case Else
                'Do Nothing
        End Select
    End Function

    ''' <summary>
    ''' Rebuilds ServiceList from scratch for the current radio type, keeping entries in the order
    ''' they are added. A radio type not listed here leaves the list empty.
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
            ' Same entries and order as BCD160DN, with "Ham Radio 23cm" added at the end.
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
            ' This list has a different set of services and starts with Air Band 8.33k instead of
            ' 25k.
            Case Main.RadioType.UBCD160DN
                ServiceList.Add("Air Band 8.33k")
                ServiceList.Add("Air Band 25k")
                ServiceList.Add("CB Radio AM")
                ServiceList.Add("CB Radio FM") 'Not sure if this is Europe or US 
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
            ' Same entries and order as UBCD160DN, with "Ham Radio 23cm" added at the end.
            Case Main.RadioType.UBCD260DN
                ServiceList.Add("Air Band 8.33k")
                ServiceList.Add("Air Band 25k")
                ServiceList.Add("CB Radio AM")
                ServiceList.Add("CB Radio FM") 'Not sure if this is Europe or US 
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
