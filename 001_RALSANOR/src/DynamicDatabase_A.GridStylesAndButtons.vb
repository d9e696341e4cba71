' Sets up the database user control's grids and its toolbar buttons. The Format* methods rebuild
' the DataGrid table styles for the channel, scan bank, search bank and trunk list tables. Each
' style maps DataTable columns to the custom column classes and sets their widths, input lengths,
' number formats and combo box choices. The button handlers open the helper dialogs, and most
' first check the shared DBOpen flag. Move, copy and delete clicks choose a Type code from the
' selected tab and pass it to MoveCopyDeleteRows. That method gathers the selected row indexes
' from the bank grids into one list, then opens the copy/move dialog or calls the shared delete
' routine. RecordDatabaseLookup reads the Record flag for what the scanner currently reports.
' Option Compare Text makes the string Select Case and = tests in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Net.NetworkInformation
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Image
Imports System.Runtime.CompilerServices

Partial Public Class DynamicDatabase_A
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Replaces whatever table styles DG has with a single style for the "CHANNELS" table, so the
    ''' same layout can be applied to each channel bank grid passed in.
    ''' </summary>
    Public Sub FormatDataChannelGrid(ByVal DG As DataGrid)

        ' Clearing first makes repeated calls safe, because a DataGrid does not accept two table
        ' styles with the same mapping name.
        DG.TableStyles.Clear()
        Dim DataGridTableStyle1 As DataGridTableStyle = New DataGridTableStyle()
        ' The style only takes effect when this matches the name of the table bound to the grid;
        ' otherwise the grid falls back to its default columns.
        DataGridTableStyle1.MappingName = "CHANNELS"
        DataGridTableStyle1.RowHeadersVisible = True
        DataGridTableStyle1.RowHeaderWidth = 25
        ' Header clicks do not sort, so the displayed rows stay in table order.
        DataGridTableStyle1.AllowSorting = False

        'Note: Set MaxLength to the digits count.
        Dim DataGridColumnStyle0 As MyGrayDataGridTextBoxColumn_A = New MyGrayDataGridTextBoxColumn_A
        Dim DataGridColumnStyle1 As MyDataGridFrequencyTextBoxColumn_A = New MyDataGridFrequencyTextBoxColumn_A
        Dim DataGridColumnStyle2 As MyDataGridComboBoxColumn_A = New MyDataGridComboBoxColumn_A
        Dim DataGridColumnStyle3 As MyDataGridTextBoxColumn_A = New MyDataGridTextBoxColumn_A
        Dim DataGridColumnStyle4 As DataGridBoolColumn = New DataGridBoolColumn
        Dim DataGridColumnStyle5 As DataGridBoolColumn = New DataGridBoolColumn
        Dim DataGridColumnStyle6 As DataGridBoolColumn = New DataGridBoolColumn
        Dim DataGridColumnStyle7 As DataGridBoolColumn = New DataGridBoolColumn
        Dim DataGridColumnStyle8 As DataGridBoolColumn = New DataGridBoolColumn
        Dim DataGridColumnStyle9 As DataGridBoolColumn = New DataGridBoolColumn
        Dim DataGridColumnStyle10 As MyDataGridComboBoxColumn_A = New MyDataGridComboBoxColumn_A
        Dim DataGridColumnStyle11 As MyDataGridComboBoxColumn_A = New MyDataGridComboBoxColumn_A
        Dim DataGridColumnStyle12 As MyDataGridComboBoxColumn_A = New MyDataGridComboBoxColumn_A

        With DataGridColumnStyle0
            .MappingName = "Channel"
            .HeaderText = "Channel"
            .Width = 60
            ' Channel numbers are display-only here, so the four-digit limit only bounds what the
            ' text box could ever show.
            .TextBox.MaxLength = 4
            .ReadOnly = True
        End With
        With DataGridColumnStyle1
            .MappingName = "Frequency"
            .HeaderText = "Frequency"
            .Width = 70
            .TextBox.MaxLength = 9
            ' The format pads both sides, so 162.55 is shown as 0162.5500; nine characters (4
            ' digits, point, 4 digits) is what MaxLength allows.
            .Format = "0000.0000"
        End With
        With DataGridColumnStyle2
            .MappingName = "Tone"
            .HeaderText = "Tone"
            .Width = 63
            .TextBox.MaxLength = 5
            ' The drop-down choices come from AddToneDataAll_A, which AddRange copies into the
            ' column's combo box at style creation time.
            .ColumnComboBox.Items.AddRange(AddToneDataAll_A)
            'Note: A ComboBox was used to display the options, so the TextBox MaxLength property does not have any effect on the AddNew row.
        End With
        With DataGridColumnStyle3
            .MappingName = "Text Tag"
            .HeaderText = "Text Tag"
            .Width = 115
            .TextBox.MaxLength = 16
        End With
        With DataGridColumnStyle4
            .MappingName = "Att"
            .HeaderText = "Att"
            .Width = 43
            ' With AllowNull off the check box only toggles between checked and unchecked and
            ' never shows the indeterminate state.
            .AllowNull = False
            .Alignment = HorizontalAlignment.Center
        End With
        With DataGridColumnStyle5
            .MappingName = "LO"
            .HeaderText = "LO"
            .Width = 43
            .AllowNull = False
            .Alignment = HorizontalAlignment.Center
        End With
        With DataGridColumnStyle6
            .MappingName = "Beep"
            .HeaderText = "Beep"
            .Width = 43
            .AllowNull = False
            .Alignment = HorizontalAlignment.Center
        End With
        With DataGridColumnStyle7
            .MappingName = "Record"
            .HeaderText = "Rec"
            .Width = 43
            .AllowNull = False
            .Alignment = HorizontalAlignment.Center
        End With
        With DataGridColumnStyle8
            .MappingName = "Trunk"
            .HeaderText = "Trunk"
            .Width = 43
            .AllowNull = False
            .Alignment = HorizontalAlignment.Center
        End With
        With DataGridColumnStyle9
            .MappingName = "Pri"
            .HeaderText = "Pri"
            .Width = 43
            .AllowNull = False
            .Alignment = HorizontalAlignment.Center
        End With
        With DataGridColumnStyle10
            .MappingName = "Delay"
            .HeaderText = "Delay"
            .Width = 65
            .TextBox.MaxLength = 8
            ' Delay, Mode and Steps take their choices from shared lists, so the search grid below
            ' offers the same Mode and Steps values.
            .ColumnComboBox.Items.AddRange(AddDelayData_A)
        End With
        With DataGridColumnStyle11
            .MappingName = "Mode"
            .HeaderText = "Mod."
            .Width = 65
            .TextBox.MaxLength = 4
            .ColumnComboBox.Items.AddRange(AddModeData)
        End With

        With DataGridColumnStyle12
            .MappingName = "Steps"
            .HeaderText = "Steps"
            .Width = 75
            .TextBox.MaxLength = 4
            .ColumnComboBox.Items.AddRange(RS_AddStepData_A)
        End With

        ' The order of these Add calls is the left-to-right column order in the grid.
        With DataGridTableStyle1.GridColumnStyles
            .Add(DataGridColumnStyle0)
            .Add(DataGridColumnStyle1)
            .Add(DataGridColumnStyle2)
            .Add(DataGridColumnStyle3)
            .Add(DataGridColumnStyle4)
            .Add(DataGridColumnStyle5)
            .Add(DataGridColumnStyle6)
            .Add(DataGridColumnStyle7)
            .Add(DataGridColumnStyle8)
            .Add(DataGridColumnStyle9)
            .Add(DataGridColumnStyle10)
            .Add(DataGridColumnStyle11)
            .Add(DataGridColumnStyle12)
        End With
        ' Adding the style to DG is what applies it; the column objects above are only configured
        ' until this point.
        DG.TableStyles.Add(DataGridTableStyle1)

    End Sub

    ''' <summary>
    ''' Same pattern as the channel grid, but always targets DataGrid2 with the "SCAN BANKS" table:
    ''' a read-only bank number plus an editable text tag.
    ''' </summary>
    Public Sub FormatDataScanGrid()

        DataGrid2.TableStyles.Clear()
        Dim DataGridTableStyle1 As DataGridTableStyle = New DataGridTableStyle()
        DataGridTableStyle1.MappingName = "SCAN BANKS"
        DataGridTableStyle1.RowHeadersVisible = True
        DataGridTableStyle1.RowHeaderWidth = 25
        DataGridTableStyle1.AllowSorting = False

        'Note: Set MaxLength to the digits count.
        Dim DataGridColumnStyle0 As MyGrayDataGridTextBoxColumn_A = New MyGrayDataGridTextBoxColumn_A
        Dim DataGridColumnStyle1 As MyDataGridTextBoxColumn_A = New MyDataGridTextBoxColumn_A
        With DataGridColumnStyle0
            .MappingName = "Bank"
            .HeaderText = "Bank"
            .Width = 45
            ' Bank numbers are at most two digits.
            .TextBox.MaxLength = 2
            .ReadOnly = True
        End With
        With DataGridColumnStyle1
            .MappingName = "Text Tag"
            .HeaderText = "Text Tag"
            .Width = 115
            .TextBox.MaxLength = 16
        End With

        With DataGridTableStyle1.GridColumnStyles
            .Add(DataGridColumnStyle0)
            .Add(DataGridColumnStyle1)
        End With
        DataGrid2.TableStyles.Add(DataGridTableStyle1)

    End Sub

    ''' <summary>
    ''' Builds the "SEARCH BANKS" style on DataGrid3; both limit frequency columns use the same
    ''' 0000.0000 format and nine-character limit as the channel frequency column.
    ''' </summary>
    Public Sub FormatDataSearchGrid()

        DataGrid3.TableStyles.Clear()
        Dim DataGridTableStyle1 As DataGridTableStyle = New DataGridTableStyle()
        DataGridTableStyle1.MappingName = "SEARCH BANKS"
        DataGridTableStyle1.RowHeadersVisible = True
        DataGridTableStyle1.RowHeaderWidth = 25
        DataGridTableStyle1.AllowSorting = False

        'Note: Set MaxLength to the digits count.
        Dim DataGridColumnStyle0 As MyGrayDataGridTextBoxColumn_A = New MyGrayDataGridTextBoxColumn_A
        Dim DataGridColumnStyle1 As MyDataGridFrequencyTextBoxColumn_A = New MyDataGridFrequencyTextBoxColumn_A
        Dim DataGridColumnStyle2 As MyDataGridFrequencyTextBoxColumn_A = New MyDataGridFrequencyTextBoxColumn_A
        Dim DataGridColumnStyle3 As MyDataGridTextBoxColumn_A = New MyDataGridTextBoxColumn_A
        Dim DataGridColumnStyle4 As MyDataGridComboBoxColumn_A = New MyDataGridComboBoxColumn_A
        Dim DataGridColumnStyle5 As MyDataGridComboBoxColumn_A = New MyDataGridComboBoxColumn_A
        With DataGridColumnStyle0
            .MappingName = "Bank"
            .HeaderText = "Bank"
            .Width = 45
            .TextBox.MaxLength = 2
            .ReadOnly = True
        End With
        With DataGridColumnStyle1
            .MappingName = "Lower Limit Freq"
            .HeaderText = "Lower Limit Freq"
            .Width = 100
            .TextBox.MaxLength = 9
            .Format = "0000.0000"
        End With
        With DataGridColumnStyle2
            .MappingName = "Upper Limit Freq"
            .HeaderText = "Upper Limit Freq"
            .Width = 100
            .TextBox.MaxLength = 9
            .Format = "0000.0000"
        End With
        With DataGridColumnStyle3
            .MappingName = "Text Tag"
            .HeaderText = "Text Tag"
            .Width = 115
            .TextBox.MaxLength = 16
        End With
        With DataGridColumnStyle4
            .MappingName = "Mode"
            .HeaderText = "Mod."
            .Width = 55
            .TextBox.MaxLength = 4
            .ColumnComboBox.Items.AddRange(AddModeData)
        End With
        With DataGridColumnStyle5
            .MappingName = "Steps"
            .HeaderText = "Steps"
            .Width = 65
            .TextBox.MaxLength = 4
            .ColumnComboBox.Items.AddRange(RS_AddStepData_A)
        End With

        With DataGridTableStyle1.GridColumnStyles
            .Add(DataGridColumnStyle0)
            .Add(DataGridColumnStyle1)
            .Add(DataGridColumnStyle2)
            .Add(DataGridColumnStyle3)
            .Add(DataGridColumnStyle4)
            .Add(DataGridColumnStyle5)
        End With
        DataGrid3.TableStyles.Add(DataGridTableStyle1)

    End Sub

    ''' <summary>
    ''' Builds the "TRUNK LIST" style on the grid passed in, so it can be reused for each trunk list
    ''' bank grid.
    ''' </summary>
    Public Sub FormatDataTrunkListBank(ByVal DG As DataGrid)

        DG.TableStyles.Clear()
        Dim DataGridTableStyle1 As DataGridTableStyle = New DataGridTableStyle()
        DataGridTableStyle1.MappingName = "TRUNK LIST"
        DataGridTableStyle1.RowHeadersVisible = True
        DataGridTableStyle1.RowHeaderWidth = 25
        DataGridTableStyle1.AllowSorting = False

        'Note: Set MaxLength to the digits count.
        Dim DataGridColumnStyle0 As MyGrayDataGridTextBoxColumn_A = New MyGrayDataGridTextBoxColumn_A
        ' Talk group IDs use their own column class and are limited to eight characters.
        Dim DataGridColumnStyle1 As MyDataGridTGTextBoxColumn_A = New MyDataGridTGTextBoxColumn_A
        Dim DataGridColumnStyle2 As MyDataGridTextBoxColumn_A = New MyDataGridTextBoxColumn_A
        Dim DataGridColumnStyle3 As DataGridBoolColumn = New DataGridBoolColumn
        Dim DataGridColumnStyle4 As DataGridBoolColumn = New DataGridBoolColumn
        Dim DataGridColumnStyle5 As MyGrayDataGridTextBoxColumn_A = New MyGrayDataGridTextBoxColumn_A
        With DataGridColumnStyle0
            .MappingName = "List Item"
            .HeaderText = "List Item"
            .Width = 70
            .TextBox.MaxLength = 5
            .ReadOnly = True
        End With
        With DataGridColumnStyle1
            .MappingName = "Talk Group ID"
            .HeaderText = "Talk Group ID"
            .Width = 90
            .TextBox.MaxLength = 8
        End With
        With DataGridColumnStyle2
            .MappingName = "Text Tag"
            ' The header text differs from the column name; the mapping still uses the table's
            ' "Text Tag" column.
            .HeaderText = "Talk Group Text Tag"
            .Width = 115
            .TextBox.MaxLength = 16
        End With
        With DataGridColumnStyle3
            .MappingName = "Beep"
            .HeaderText = "Beep"
            .Width = 50
            .AllowNull = False
            .Alignment = HorizontalAlignment.Center
        End With
        With DataGridColumnStyle4
            .MappingName = "Record"
            .HeaderText = "Record"
            .Width = 50
            .AllowNull = False
        End With
        With DataGridColumnStyle5
            .MappingName = "List Text Tag"
            .HeaderText = "List Text Tag"
            .Width = 120
            .TextBox.MaxLength = 16
        End With

        With DataGridTableStyle1.GridColumnStyles
            .Add(DataGridColumnStyle0)
            .Add(DataGridColumnStyle1)
            .Add(DataGridColumnStyle2)
            .Add(DataGridColumnStyle3)
            .Add(DataGridColumnStyle4)
            .Add(DataGridColumnStyle5)
        End With
        DG.TableStyles.Add(DataGridTableStyle1)

    End Sub

    ''' <summary>
    ''' Opens FrmDLUL_A modally with Tag 2, while Button32 uses Tag 1; the dialog reads Tag to
    ''' decide how to run.
    ''' </summary>
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Dim FormTopMost As Boolean = Main.fMain.TopMost
        ' The main form's TopMost setting is saved and switched off so the modal dialog is not
        ' kept behind it, then put back after the dialog closes.
        Main.fMain.TopMost = False

        Dim FrmDLUL1 As FrmDLUL_A = New FrmDLUL_A
        FrmDLUL1.Tag = 2
        FrmDLUL1.ShowDialog(Me)
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here explicitly.
        FrmDLUL1.Dispose()
        FrmDLUL1 = Nothing

        Main.fMain.TopMost = FormTopMost
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Dim FormTopMost As Boolean = Main.fMain.TopMost
        Main.fMain.TopMost = False

        Dim FrmDLUL1 As FrmDLUL_A = New FrmDLUL_A
        FrmDLUL1.Tag = 1
        FrmDLUL1.ShowDialog(Me)
        FrmDLUL1.Dispose()
        FrmDLUL1 = Nothing

        Main.fMain.TopMost = FormTopMost
    End Sub

    ''' <summary>
    ''' Opens the find/replace window without blocking; it needs an open database.
    ''' </summary>
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click

        If Not DBOpen Then
            Call Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If

        ' OrElse short-circuits, so IsDisposed is never read on Nothing. When a live window
        ' already exists it is closed and replaced, so only one instance is open and it always
        ' starts fresh.
        If FrmFindReplace1 Is Nothing OrElse FrmFindReplace1.IsDisposed Then
            FrmFindReplace1 = New FrmFindReplace
            FrmFindReplace1.Show(Me)
        Else
            FrmFindReplace1.Close()
            FrmFindReplace1.Dispose()
            FrmFindReplace1 = Nothing 'Set the variable to Nothing directly each time
            FrmFindReplace1 = New FrmFindReplace
            FrmFindReplace1.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' Same single-instance pattern as find/replace, for the duplicates window.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Not DBOpen Then
            Call Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If

        If FrmDuplicates1 Is Nothing OrElse FrmDuplicates1.IsDisposed Then
            FrmDuplicates1 = New FrmDuplicates_A_B
            FrmDuplicates1.Show(Me)
        Else
            FrmDuplicates1.Close()
            FrmDuplicates1.Dispose()
            FrmDuplicates1 = Nothing
            FrmDuplicates1 = New FrmDuplicates_A_B
            FrmDuplicates1.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' Same single-instance pattern, for the text tag update window.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Not DBOpen Then
            Call Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If

        If FrmUpdateTextTags1 Is Nothing OrElse FrmUpdateTextTags1.IsDisposed Then
            FrmUpdateTextTags1 = New FrmUpdateTextTags_A_B
            FrmUpdateTextTags1.Show(Me)
        Else
            FrmUpdateTextTags1.Close()
            FrmUpdateTextTags1.Dispose()
            FrmUpdateTextTags1 = Nothing
            FrmUpdateTextTags1 = New FrmUpdateTextTags_A_B
            FrmUpdateTextTags1.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' Same single-instance pattern, for the sort window.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If Not DBOpen Then
            Call Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If

        If FrmSort1 Is Nothing OrElse FrmSort1.IsDisposed Then
            FrmSort1 = New FrmSort_A_B
            FrmSort1.Show(Me)
        Else
            FrmSort1.Close()
            FrmSort1.Dispose()
            FrmSort1 = Nothing
            FrmSort1 = New FrmSort_A_B
            FrmSort1.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' Type picks both the table and the action. 1-3 are the DataGrid11-21 banks, 4-6 are DataGrid3
    ''' and 7-9 are the DataGrid31-41 banks; within each group the first code moves, the second
    ''' copies and the third deletes. Bank 0 gathers every bank, and 1-11 gathers just that bank. A
    ''' Type outside 1-9 gathers nothing and ends at the "select a row" message.
    ''' </summary>
    Public Sub MoveCopyDeleteRows(ByVal FromFrmReplaceOrFrmDuplicate As Boolean, ByVal Type As Integer, ByVal Bank As Integer)

        If Not DBOpen Then
            Call Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If

        ' The wait cursor is set on both the main form and this control; the Finally block
        ' restores both even if a dialog or the delete throws.
        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        Try

            Dim Indexes As New ArrayList
            Dim R As Integer

            Select Case Type
                Case 1, 2, 3
                    ' Each channel bank grid holds MaxChannels \ 11 rows, and its offset is that
                    ' count times the bank position. The offset turns grid-local row numbers into
                    ' positions in the whole table; for example, with MaxChannels of 1100, R is
                    ' 100 and DataGrid13's first row is 200. Integer division drops any remainder.
                    R = MaxChannels \ 11

                    If Bank = 0 OrElse Bank = 1 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid11, R * 0)
                    If Bank = 0 OrElse Bank = 2 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid12, R * 1)
                    If Bank = 0 OrElse Bank = 3 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid13, R * 2)
                    If Bank = 0 OrElse Bank = 4 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid14, R * 3)
                    If Bank = 0 OrElse Bank = 5 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid15, R * 4)
                    If Bank = 0 OrElse Bank = 6 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid16, R * 5)
                    If Bank = 0 OrElse Bank = 7 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid17, R * 6)
                    If Bank = 0 OrElse Bank = 8 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid18, R * 7)
                    If Bank = 0 OrElse Bank = 9 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid19, R * 8)
                    If Bank = 0 OrElse Bank = 10 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid20, R * 9)
                    If Bank = 0 OrElse Bank = 11 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid21, R * 10)
                Case 4, 5, 6
                    ' The search grid is a single table, so Bank is ignored and the offset is 0.
                    Call GetSelectedRowsDataGrid(Indexes, DataGrid3, 0)
                Case 7, 8, 9
                    ' Trunk list banks are fixed at 100 rows each, so offsets step by 100, from 0
                    ' for DataGrid31 up to 1000 for DataGrid41.
                    If Bank = 0 OrElse Bank = 1 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid31, 0)
                    If Bank = 0 OrElse Bank = 2 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid32, 100)
                    If Bank = 0 OrElse Bank = 3 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid33, 200)
                    If Bank = 0 OrElse Bank = 4 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid34, 300)
                    If Bank = 0 OrElse Bank = 5 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid35, 400)
                    If Bank = 0 OrElse Bank = 6 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid36, 500)
                    If Bank = 0 OrElse Bank = 7 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid37, 600)
                    If Bank = 0 OrElse Bank = 8 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid38, 700)
                    If Bank = 0 OrElse Bank = 9 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid39, 800)
                    If Bank = 0 OrElse Bank = 10 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid40, 900)
                    If Bank = 0 OrElse Bank = 11 Then Call GetSelectedRowsDataGrid(Indexes, DataGrid41, 1000)
            End Select

            ' The warning is owned by this control normally, and by the find/replace window when
            ' the call comes from one of the helper forms.
            If Indexes.Count = 0 Then
                If Not FromFrmReplaceOrFrmDuplicate Then
                    Call Common_PS_RF.Message(Me, "Select At Least One Row", False)
                Else
                    Call Common_PS_RF.Message(FrmFindReplace1, "Select At Least One Row", False)
                End If

                Main.fMain.Cursor = Cursors.Arrow
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If

            Select Case Type
                Case 1, 4, 7
                    Dim Frm As FrmCopyMove_A = New FrmCopyMove_A
                    Frm.Text = "Move Selected Rows"
                    Frm.Tag = Type
                    ' The dialog receives the gathered indexes through al, and Type through Tag,
                    ' so it knows both the action and which table the indexes refer to.
                    Frm.al = Indexes
                    Frm.ShowDialog(Me)
                    Frm.Dispose()
                    Frm = Nothing
                Case 2, 5, 8
                    Dim Frm As FrmCopyMove_A = New FrmCopyMove_A
                    Frm.Text = "Copy Selected Rows"
                    Frm.Tag = Type
                    Frm.al = Indexes
                    Frm.ShowDialog(Me)
                    Frm.Dispose()
                    Frm = Nothing
                Case 3, 6, 9
                    ' Deletion needs no dialog; the shared routine gets the same indexes and Type,
                    ' plus the caller flag.
                    Call General.DeleteRows_A(FromFrmReplaceOrFrmDuplicate, Indexes, Type)
            End Select

        Finally
            Main.fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub

    ''' <summary>
    ''' Move button: only acts on TabPage11 of the main form. The inner tab picks Type 1, 4 or 7,
    ''' and Bank 0 takes the selection from every bank grid of that kind; other tabs do nothing.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        Select Case Main.fMain.TabControl1.SelectedTab.Name
            Case "TabPage11"
                Select Case TabControl2.SelectedTab.Name
                    Case "TabPage22"
                        MoveCopyDeleteRows(False, 1, 0)
                    Case "TabPage23"
                        MoveCopyDeleteRows(False, 4, 0)
                    Case "TabPage24"
                        MoveCopyDeleteRows(False, 7, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Copy button: same tab routing as move, using Type 2, 5 or 8.
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        Select Case Main.fMain.TabControl1.SelectedTab.Name
            Case "TabPage11"
                Select Case TabControl2.SelectedTab.Name
                    Case "TabPage22"
                        MoveCopyDeleteRows(False, 2, 0)
                    Case "TabPage23"
                        MoveCopyDeleteRows(False, 5, 0)
                    Case "TabPage24"
                        MoveCopyDeleteRows(False, 8, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Delete button: same tab routing, using Type 3, 6 or 9.
    ''' </summary>
    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        Select Case Main.fMain.TabControl1.SelectedTab.Name
            Case "TabPage11"
                Select Case TabControl2.SelectedTab.Name
                    Case "TabPage22"
                        MoveCopyDeleteRows(False, 3, 0)
                    Case "TabPage23"
                        MoveCopyDeleteRows(False, 6, 0)
                    Case "TabPage24"
                        MoveCopyDeleteRows(False, 9, 0)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The clipboard import form is modal and held in the shared field only while it is open; the
    ''' field is cleared after disposal.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If Not DBOpen Then
            Call Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If

        FrmImportClipboard1 = New FrmImportClipboard_A_B_C_D
        FrmImportClipboard1.ShowDialog(Me)
        FrmImportClipboard1.Dispose()
        FrmImportClipboard1 = Nothing

    End Sub

    ''' <summary>
    ''' After confirmation, RejectChanges rolls every table in GDSMain back to its last accepted
    ''' state. The button and the ButtonEnabled flag are then switched off until new edits are made.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If MyMessageBox.Show(Me, "Disregard Changes, Are You Sure?", "RalsaNor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
        If GDSMain IsNot Nothing Then
            GDSMain.GetChanges.ToString()
            GDSMain.RejectChanges()
        End If
        Button6.Enabled = False
        ButtonEnabled = False
    End Sub

    ''' <summary>
    ''' Returns the Record flag for what the scanner currently reports, chosen by the trunk mode
    ''' result (1 or 2). Any path that reaches no Return, and any exception swallowed by the Catch,
    ''' ends the function with False, the default for a Boolean Function.
    ''' </summary>
    Public Function RecordDatabaseLookup() As Boolean
        Try

            If RS_IsTrunkMode_A() = 1 Then
                ' In scan modes 0 and 1 the channel text, with dashes removed, is taken as a
                ' 1-based row number in the channel table; for example "12" reads row index 11.
                If ScannerMode = 0 OrElse ScannerMode = 1 Then
                    If Not DBOpen Then Return False
                    Dim tmpstr As String = ScannerData1.Channel.Replace("-", "")
                    If IsNumericStr(tmpstr) Then Return ToBool(GDVChannels_A.Table.Rows(CInt(tmpstr) - 1).Item("Record"))

                ElseIf fMain.StatusStrip1.Items(1).Text.Contains("CHAIN SEARCH") OrElse fMain.StatusStrip1.Items(1).Text.Contains("SERVICE SEARCH") OrElse fMain.StatusStrip1.Items(1).Text.Contains("LIMIT SEARCH") OrElse fMain.StatusStrip1.Items(1).Text.Contains("WEATHER SEARCH") Then
                    Return DynRW_A.CheckBox5.Checked  'default status.
                End If

            ElseIf RS_IsTrunkMode_A() = 2 Then
                Dim Mode As String = fMain.GetScannerModeText

                If Mode.Contains("SEARCH") Then
                    ' Bank is a 1-based string; VB converts the trimmed text implicitly, so "3"
                    ' selects TBS(2). The record setting is used only when that bank has a trunk
                    ' type that is not "OFF" (compared in upper case).
                    If TBS(CInt(ScannerData1.Bank.Trim - 1)).TrunkType <> String.Empty AndAlso TBS(CInt(ScannerData1.Bank.Trim - 1)).TrunkType.ToUpper <> "OFF" Then Return ToBool(TBS(CInt(ScannerData1.Bank.Trim - 1)).Record)
                    'return boolean, dig deep down so to speak.
                ElseIf Mode.Contains("SCAN") Then
                    If Not DBOpen Then Return False
                    ' For this radio the channel text carries a "bn" prefix; banks 1 to 10 each
                    ' own 100 trunk list rows, so "bn3" searches rows 200 to 299. The first row
                    ' whose talk group matches gives the result; any other bank text returns
                    ' False.
                    If _RadioType = RadioType.BC780XLT Then
                        Dim Xmin As Integer, Xmax As Integer
                        Select Case ScannerData1.Channel.Replace("bn", "")
                            Case "1"
                                Xmin = 0
                            Case "2"
                                Xmin = 100
                            Case "3"
                                Xmin = 200
                            Case "4"
                                Xmin = 300
                            Case "5"
                                Xmin = 400
                            Case "6"
                                Xmin = 500
                            Case "7"
                                Xmin = 600
                            Case "8"
                                Xmin = 700
                            Case "9"
                                Xmin = 800
                            Case "10"
                                Xmin = 900
                            Case Else
                                Return False
                        End Select
                        Xmax = Xmin + 99
                        For i As Integer = Xmin To Xmax
                            If CompareTGID_A(GDVTrunkListBank_A.Table.Rows(i).Item("Talk Group ID").Trim, ScannerData1.TalkGroup, 1) = True Then
                                Return ToBool(GDVTrunkListBank_A.Table.Rows(i).Item("Record"))
                            End If
                        Next
                    Else
                        ' For other radios, bank and channel are joined as "bank-channel" and
                        ' converted to a 1-based row number; a negative result skips the lookup
                        ' and the function falls through to False.
                        Dim Index As Integer = ConvertXYZtoNumber(ScannerData1.Bank.Trim + "-" + ScannerData1.Channel.Replace("bn", "").Trim)
                        If Index > -1 Then
                            Return ToBool(GDVTrunkListBank_A.Table.Rows(Index - 1).Item("Record"))
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            'Nothing, just don't do anything.
        End Try
    End Function

End Class
