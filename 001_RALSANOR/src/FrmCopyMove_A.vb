' Copies or moves a set of selected rows inside one of three tables (channels, search banks or
' trunk list items), chosen by the form's Tag: 1 or 2, 4 or 5, 7 or 8. Tags 1, 4 and 7 also clear
' the source rows afterwards. The caller fills al with table row positions before the form is
' used. Load labels and sizes the inputs for the mode. Button2_Click checks the starting position,
' snapshots the selected rows with SaveRows, writes them into consecutive destination rows with
' CopyRows, asks through FrmPrompt before overwriting an occupied row, and ends with
' DataGridUnselect.
Option Compare Text

Public Class FrmCopyMove_A
    ''' <summary>
    ''' Row positions in the target table, set by the caller. SaveRows reads them in this order, so
    ''' this order decides which destination each row lands in. A position listed twice is copied
    ''' twice.
    ''' </summary>
    Public al As New ArrayList

    Private Sub FrmCopyMove_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)

        ' Each pair of Tag values shares one layout. The two values differ only in whether
        ' Button2_Click clears the source rows. Any other value keeps the designer's labels.
        Select Case CInt(Tag)
            Case 1, 2
                Label1.Text = "Starting Channel"
                ' The length limit equals the digit count of MaxChannels, so a three-digit maximum
                ' allows three characters.
                TextBox1.MaxLength = CStr(MaxChannels).Length

            Case 4, 5
                Label1.Text = "Starting Search Bank"
                TextBox1.MaxLength = 2

            Case 7, 8
                Label1.Text = "Starting Trunk Bank"
                TextBox1.MaxLength = 2
                ' A trunk position takes three numbers (bank, list and item), so the two extra
                ' inputs are shown only in this mode.
                Label2.Visible = True
                TextBox2.Visible = True
                Label3.Visible = True
                TextBox3.Visible = True
        End Select
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim index As Integer
        Dim SrcIndex As Integer
        Dim DestIndex As Integer
        Dim Used As New ArrayList           'Keeps track of what records have been copied
        Dim X As Integer
        Dim Found As Boolean
        ' Holds the answer code from the last FrmPrompt, and starting at 0 means the first
        ' occupied destination always prompts. Codes 0, 1 and 3 prompt again at the next occupied
        ' row, while 2 and 4 do not. Codes 0, 1 and 2 overwrite the occupied row, while 3 and 4
        ' skip it and drop that source row.
        Dim Delete As Integer
        Dim savedTable As New DataTable

        Select Case CInt(Tag)
            Case 1, 2           'rows will be copied from the Table to the GDV
                ' AndAlso makes sure CInt only runs after IsNumericStr passes. Accepted channels
                ' run from 1 to MaxChannels.
                If IsNumericStr(TextBox1.Text) AndAlso CInt(TextBox1.Text) > 0 AndAlso CInt(TextBox1.Text) < MaxChannels + 1 Then
                    fMain.Cursor = Cursors.WaitCursor
                    Me.Cursor = Cursors.WaitCursor
                    SaveRows(savedTable, GDVChannels_A) 'Save a local copy of the rows so they are not lost when the GDV is refreshed
                    ' Makes the position zero-based: entering channel 5 gives row 4.
                    index = CInt(TextBox1.Text) - 1
                    For X = 0 To savedTable.Rows.Count - 1
                        ' Once destinations run past the last channel, the remaining selected rows
                        ' are not copied.
                        If index = MaxChannels Then     'we ran out of channels
                            Exit For
                        Else
                            ' Column 0 holds the row's one-based number, so subtracting 1 gives
                            ' the live-table position that a move clears.
                            SrcIndex = CInt(savedTable.Rows(X)(0)) - 1
                            ' A channel counts as occupied when its Frequency is above zero.
                            If CInt(GDVChannels_A.Table.Rows(index)("Frequency")) > 0 Then
                                If Delete = 0 OrElse Delete = 1 OrElse Delete = 3 Then
                                    Dim prompt As New FrmPrompt
                                    prompt.type = CInt(Tag) 'Channels
                                    prompt.strlabel1_1 = CStr(index + 1)
                                    prompt.strlabel2_1 = FormatFreq_A(CStr(GDVChannels_A.Table.Rows(index)("Frequency")))
                                    prompt.strlabel2_2 = CStr(GDVChannels_A.Table.Rows(index)("Text Tag"))
                                    prompt.strlabel3_1 = FormatFreq_A(CStr(savedTable.Rows(X)("Frequency")))
                                    prompt.strlabel3_2 = CStr(savedTable.Rows(X)("Text Tag"))
                                    prompt.ShowDialog(Me)
                                    ' The prompt returns its answer through its Tag, which then
                                    ' steers the rest of the run.
                                    Delete = CInt(prompt.Tag)
                                    prompt.Dispose()
                                    prompt = Nothing
                                End If
                            Else
                                ' For an empty destination, this branch copies when the last code
                                ' was 3 or 4, and the test below copies for 0, 1 or 2. Because the
                                ' two sets do not overlap, an empty row is written exactly once.
                                If Delete = 3 OrElse Delete = 4 Then 'Yes To All or No To All
                                    CopyRows(GDVChannels_A.Table.Rows(index), savedTable.Rows(X), 1)
                                    Used.Add(index)         'Add the vindex value to the Used arraylist
                                    Found = False
                                    ' Found tells whether the source row's own position has
                                    ' already been written as a destination in this run, counting
                                    ' the current step. Such a row now holds copied data and must
                                    ' not be cleared.
                                    For Each DestIndex In Used
                                        If SrcIndex = DestIndex Then
                                            Found = True
                                            Exit For
                                        End If
                                    Next DestIndex
                                    If CInt(Tag) = 1 Then       'Cut If False delete all unused rows from the real table
                                        If Not Found Then DeleteRow(GDVChannels_A.Table.Rows(SrcIndex), 1)
                                    End If
                                End If
                            End If
                            ' Writes when the code is 0, 1 or 2, whether the row was empty or its
                            ' overwrite was just confirmed. For an occupied row answered 3 or 4,
                            ' nothing is written here.
                            If Delete = 0 OrElse Delete = 1 OrElse Delete = 2 Then  'Yes or YesToAll or NoToAll
                                CopyRows(GDVChannels_A.Table.Rows(index), savedTable.Rows(X), 1)
                                Used.Add(index)         'Add the vindex value to the Used arraylist
                                Found = False
                                For Each DestIndex In Used
                                    If SrcIndex = DestIndex Then
                                        Found = True
                                        Exit For
                                    End If
                                Next DestIndex
                                ' Example of a move: channels 1 and 2 go to start 2, with
                                ' overwriting allowed. At X=0, row 1 is written, Used={1}, and
                                ' source 0 is not found, so channel 1 is cleared. At X=1, row 2 is
                                ' written, Used={1,2}, and source 1 is found, so channel 2 keeps
                                ' the moved data.
                                If CInt(Tag) = 1 Then       'Cut If False delete all unused rows from the real table
                                    If Not Found Then DeleteRow(GDVChannels_A.Table.Rows(SrcIndex), 1)
                                End If
                            End If
                            ' Advances on every pass, written or skipped, so a skipped occupied
                            ' channel also drops its source row.
                            index += 1
                        End If
                    Next X
                    ' Type 1 clears the row selection on the channel grids.
                    DataGridUnselect(1)
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    ' The form closes only after a successful run. On bad input it stays open with
                    ' focus returned to the box.
                    Close()
                Else
                    Message(Me, "Starting Channel Must Be A Number Between 1 And " & CStr(MaxChannels) & ".", False)
                    TextBox1.Focus()
                End If

            Case 4, 5
                ' Search banks run from 1 to 10.
                If IsNumericStr(TextBox1.Text) AndAlso (CInt(TextBox1.Text) > 0 And CInt(TextBox1.Text) < 11) Then
                    fMain.Cursor = Cursors.WaitCursor
                    Me.Cursor = Cursors.WaitCursor
                    SaveRows(savedTable, GDVSearch_A)  'Save a local copy of the rows so they are not lost when the GDV is refreshed
                    index = CInt(TextBox1.Text) - 1
                    For X = 0 To savedTable.Rows.Count - 1
                        ' Index 10 lies past the last bank.
                        If index = 10 Then     'we ran out of banks
                            Exit For
                        Else
                            SrcIndex = CInt(savedTable.Rows(X)(0)) - 1
                            ' A search bank counts as occupied when its Lower Limit Freq is above
                            ' zero.
                            If CInt(GDVSearch_A.Table.Rows(index)("Lower Limit Freq")) > 0 Then
                                If Delete = 0 OrElse Delete = 1 OrElse Delete = 3 Then
                                    Dim prompt As New FrmPrompt
                                    prompt.type = CInt(Tag) 'Search
                                    prompt.strlabel1_1 = CStr(index + 1)
                                    prompt.strlabel2_1 = FormatFreq_A(CStr(GDVSearch_A.Table.Rows(index)("Lower Limit Freq")))
                                    prompt.strlabel2_2 = FormatFreq_A(CStr(GDVSearch_A.Table.Rows(index)("Upper Limit Freq")))
                                    prompt.strlabel2_3 = CStr(GDVSearch_A.Table.Rows(index)("Text Tag"))
                                    prompt.strlabel3_1 = FormatFreq_A(CStr(savedTable.Rows(X)("Lower Limit Freq")))
                                    prompt.strlabel3_2 = FormatFreq_A(CStr(savedTable.Rows(X)("Upper Limit Freq")))
                                    prompt.strlabel3_3 = CStr(savedTable.Rows(X)("Text Tag"))
                                    prompt.ShowDialog(Me)
                                    Delete = CInt(prompt.Tag)
                                    prompt.Dispose()
                                    prompt = Nothing
                                End If
                                ' Here index moves inside each branch: once when an occupied bank
                                ' is skipped with code 3 or 4, and once after each write. Net
                                ' effect matches the channel case, one step per source row.
                                If Delete = 3 OrElse Delete = 4 Then index += 1
                            Else
                                If Delete = 3 OrElse Delete = 4 Then 'Yes To All or No To All
                                    CopyRows(GDVSearch_A.Table.Rows(index), savedTable.Rows(X), 1)
                                    Used.Add(index)         'Add the vindex value to the Used arraylist
                                    Found = False
                                    For Each DestIndex In Used
                                        If SrcIndex = DestIndex Then
                                            Found = True
                                            Exit For
                                        End If
                                    Next DestIndex
                                    If CInt(Tag) = 4 Then       'Cut If False delete all unused rows from the real table
                                        ' Type 2 clears a search bank.
                                        If Not Found Then DeleteRow(GDVSearch_A.Table.Rows(SrcIndex), 2)
                                    End If
                                    index += 1
                                End If
                            End If
                            If Delete = 0 OrElse Delete = 1 OrElse Delete = 2 Then      'Yes or YesToAll or NoToAll
                                CopyRows(GDVSearch_A.Table.Rows(index), savedTable.Rows(X), 1)
                                Used.Add(index)         'Add the vindex value to the Used arraylist
                                Found = False
                                For Each DestIndex In Used
                                    If SrcIndex = DestIndex Then
                                        Found = True
                                        Exit For
                                    End If
                                Next DestIndex
                                If CInt(Tag) = 4 Then       'Cut If False delete all unused rows from the real table
                                    If Not Found Then DeleteRow(GDVSearch_A.Table.Rows(SrcIndex), 2)
                                End If
                                index += 1
                            End If
                        End If
                    Next X
                    DataGridUnselect(2)
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Close()
                Else
                    Message(Me, "Starting Bank Must Be A Number Between 1 And 10", False)
                    TextBox1.Focus()
                End If

            Case 7, 8
                ' Bank must be 1 to 11 and list and item 1 to 10. Each group guards its CInt calls
                ' with AndAlso.
                If (IsNumericStr(TextBox1.Text) AndAlso (CInt(TextBox1.Text) > 0 And CInt(TextBox1.Text) < 12)) And _
                    (IsNumericStr(TextBox2.Text) AndAlso (CInt(TextBox2.Text) > 0 And CInt(TextBox2.Text) < 11)) And _
                    (IsNumericStr(TextBox3.Text) AndAlso (CInt(TextBox3.Text) > 0 And CInt(TextBox3.Text) < 11)) Then
                    fMain.Cursor = Cursors.WaitCursor
                    Me.Cursor = Cursors.WaitCursor
                    SaveRows(savedTable, GDVTrunkListBank_A)  'Save a local copy of the rows so they are not lost when the GDV is refreshed
                    ' The three parts are joined as bank-list-item text, turned into one number,
                    ' and made zero-based.
                    index = ConvertXYZtoNumber(TextBox1.Text & "-" & TextBox2.Text & "-" & TextBox3.Text) - 1
                    For X = 0 To savedTable.Rows.Count - 1
                        ' The input ranges allow 11 × 10 × 10 = 1100 combinations, and the loop
                        ' stops when the index reaches 1100.
                        If index = 1100 Then     'we ran out of banks
                            Exit For
                        Else
                            SrcIndex = CInt(savedTable.Rows(X)(0)) - 1
                            ' A trunk item counts as occupied when its Talk Group ID is not blank
                            ' after trimming.
                            If Trim(CStr(GDVTrunkListBank_A.Table.Rows(index)("Talk Group ID"))) <> String.Empty Then
                                If Delete = 0 OrElse Delete = 1 OrElse Delete = 3 Then
                                    Dim prompt As New FrmPrompt
                                    prompt.type = CInt(Tag)
                                    ' Turns the position back into its three-part form for display
                                    ' in the prompt.
                                    prompt.strlabel1_1 = ConvertNumbertoX_Y_Z(index + 1)
                                    prompt.strlabel2_1 = CStr(GDVTrunkListBank_A.Table.Rows(index)("Talk Group ID"))
                                    prompt.strlabel2_2 = CStr(GDVTrunkListBank_A.Table.Rows(index)("Text Tag"))
                                    prompt.strlabel3_1 = CStr(savedTable.Rows(X)("Talk Group ID"))
                                    prompt.strlabel3_2 = CStr(savedTable.Rows(X)("Text Tag"))
                                    prompt.ShowDialog(Me)
                                    Delete = CInt(prompt.Tag)
                                    prompt.Dispose()
                                    prompt = Nothing
                                End If
                                If Delete = 3 OrElse Delete = 4 Then index += 1
                            Else
                                If Delete = 3 OrElse Delete = 4 Then 'Yes To All or No To All
                                    ' Type 2 leaves the last two columns of a trunk row untouched.
                                    CopyRows(GDVTrunkListBank_A.Table.Rows(index), savedTable.Rows(X), 2)
                                    Used.Add(index)         'Add the vindex value to the Used arraylist
                                    Found = False
                                    For Each DestIndex In Used
                                        If SrcIndex = DestIndex Then
                                            Found = True
                                            Exit For
                                        End If
                                    Next DestIndex
                                    If CInt(Tag) = 7 Then       'Cut If False delete all unused rows from the real table
                                        ' Type 3 clears a trunk list item.
                                        If Not Found Then DeleteRow(GDVTrunkListBank_A.Table.Rows(SrcIndex), 3)
                                    End If
                                    index += 1
                                End If
                            End If
                            If Delete = 0 OrElse Delete = 1 OrElse Delete = 2 Then  'Yes or YesToAll or NoToAll
                                CopyRows(GDVTrunkListBank_A.Table.Rows(index), savedTable.Rows(X), 2)
                                Used.Add(index)         'Add the vindex value to the Used arraylist
                                Found = False
                                For Each DestIndex In Used
                                    If SrcIndex = DestIndex Then
                                        Found = True
                                        Exit For
                                    End If
                                Next DestIndex
                                If CInt(Tag) = 7 Then       'Cut If False delete all unused rows from the real table
                                    If Not Found Then DeleteRow(GDVTrunkListBank_A.Table.Rows(SrcIndex), 3)
                                End If
                                index += 1
                            End If
                        End If
                    Next X
                    ' Type 3 clears the row selection on the trunk list grids.
                    DataGridUnselect(3)
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Close()
                Else
                    Message(Me, "Starting Trunk Bank Must Be A Number Between 1 And 11" & vbCr & vbCr & "List And Item Must Be Numbers Between 1 And 10", False)
                    TextBox1.Focus()
                End If

        End Select
    End Sub

    Private Sub SaveRows(ByRef _datatable As DataTable, ByVal _dataview As DataView)
        Dim index As Integer

        ' Clone copies only the columns, so the snapshot starts empty. ImportRow then copies
        ' values, so later overwrites of the live table do not change what is copied. ByRef is
        ' needed because the caller's variable receives the new table.
        _datatable = _dataview.Table.Clone
        ' Reads rows by position in the underlying table, not in the view's sort order.
        For Each index In al
            _datatable.ImportRow(_dataview.Table.Rows(index))
        Next index
    End Sub

    Private Sub CopyRows(ByVal toRow As DataRow, ByVal fromRow As DataRow, ByVal type As Integer)
        Dim X As Integer
        ' Column 0, the row number, is never copied, and the last type columns are left alone.
        ' With 8 columns, type 1 copies columns 1 to 7, and type 2 copies columns 1 to 6.
        For X = 1 To toRow.Table.Columns.Count - type
            toRow(X) = fromRow(X)
        Next X
    End Sub

    Private Sub FrmCopyMove_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' Puts the caret back in the first box each time the form is activated.
        TextBox1.Focus()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress, TextBox3.KeyPress
        ' TextBoxNumbersOnly decides whether the key is refused. Setting Handled to True drops it.
        e.Handled = TextBoxNumbersOnly(e)
    End Sub

    ''' <summary>
    ''' Empties one class-1 row: Type 1 a channel, 2 a search bank, 3 a trunk list item, with the
    ''' values a new database gives it.
    ''' </summary>
    Friend Shared Sub DeleteRow(ByVal Row As DataRow, ByVal Type As Integer)
        ' The row is passed as a one-item list holding its position in its table. Type is
        ' multiplied by three, so 1, 2 and 3 are passed as 3, 6 and 9.
        General.DeleteRows_A(False, New ArrayList From {Row.Table.Rows.IndexOf(Row)}, Type * 3)
    End Sub

    ''' <summary>
    ''' Clears the row selection of the class-1 grids: Type 1 the channel banks, 2 the search
    ''' banks, 3 the trunk list banks.
    ''' </summary>
    Friend Shared Sub DataGridUnselect(ByVal Type As Integer)
        ' With DynDB_A not open there are no grids to clear.
        If DynDB_A Is Nothing Then Exit Sub
        Dim Grids As New List(Of DataGrid)
        With DynDB_A
            ' Any other Type leaves the list empty, so nothing is unselected.
            Select Case Type
                Case 1 : Grids.AddRange({ .DataGrid11, .DataGrid12, .DataGrid13, .DataGrid14, .DataGrid15, .DataGrid16, .DataGrid17, .DataGrid18, .DataGrid19, .DataGrid20, .DataGrid21})
                Case 2 : Grids.Add(.DataGrid3)
                Case 3 : Grids.AddRange({ .DataGrid31, .DataGrid32, .DataGrid33, .DataGrid34, .DataGrid35, .DataGrid36, .DataGrid37, .DataGrid38, .DataGrid39, .DataGrid40, .DataGrid41})
            End Select
        End With
        For Each Grid As DataGrid In Grids
            ' A grid with no DataSource has no binding to count rows from.
            If Grid.DataSource Is Nothing Then Continue For
            ' The CurrencyManager for the grid's DataSource and DataMember gives the number of
            ' rows the grid shows, and each row is then unselected by its index.
            Dim Count As Integer = CType(Grid.BindingContext(Grid.DataSource, Grid.DataMember), CurrencyManager).Count
            For i As Integer = 0 To Count - 1
                Grid.UnSelect(i)
            Next
        Next
    End Sub

End Class
