' Button handlers and list fillers for a find and replace dialog, all steered by the shared From
' value, which picks one of nine targets. Targets 1 to 4 need DBOpen, 1 and 9 are node targets
' (their captions and prompts say Node), 2 to 4 work on DynDB_A grids, and 5 to 8 on four fMain
' DataGridViews. Each action button switches its caption to Cancel while its work runs, and a
' click in that state only raises the shared CancelFlag; caption, cursor and controls are restored
' when the work returns. FillComboBox builds the scope list ComboBox1 and the field list
' ComboBox3, and the Replace and Delete Selected handlers read those same indexes back through
' ComboBox1.SelectedIndex. Option Compare Text makes every string = comparison here
' case-insensitive, including the caption checks and the HiddenData tests.
Option Compare Text

Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form

#Region " Find Previous "
    ''' <summary>
    ''' Runs a backward search on the target chosen by From, or only raises CancelFlag when the
    ''' caption already reads Cancel. Found is read after the call: a hit shows a Found tooltip, and
    ''' a miss shows the search value followed by Not Found unless the run was cancelled.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' Static, so the flag keeps its value between clicks and stops a second run from starting
        ' while one is still in progress.
        Static Button2IsRunning As Boolean
        If Button2.Text = "Find Previous" Then
            ' The database targets 1 to 4 do nothing while DBOpen is False; targets 5 to 9 skip
            ' this check.
            If (From = 1 OrElse From = 2 OrElse From = 3 OrElse From = 4) AndAlso DBOpen = False Then
                Exit Sub
            ElseIf Button2IsRunning Then
                Exit Sub
            Else
                Button2IsRunning = True
            End If

            ' Removes any tooltip left by an earlier search before the new one starts.
            If Not (ToolTip1 Is Nothing) Then
                ToolTip1.Destroy()
            End If

            ' From here the button acts as a cancel button: a click while the caption reads Cancel
            ' takes the Else branch at the bottom.
            Button2.Text = "Cancel"
            Cursor = Cursors.WaitCursor
            ' Cleared at the start so a cancel from an earlier run cannot suppress this run's Not
            ' Found message.
            CancelFlag = False

            ' Passes this button's number, 2, with False; the matching call with True follows once
            ' the search returns.
            DisableEnableButtons(2, False)
            Dim Found As Boolean
            ' Targets 1 and 9 share the Data_B routine, targets 2, 3 and 4 pass 1, 2 and 3 to the
            ' Data_A routine, and targets 5 to 8 pass their own fMain grid with 1 to 4.
            Select Case From
                Case 1, 9
                    Find_ReplaceAll_DeleteAll_Data_B(GridOperation.FindPrevious, Found)
                Case 2
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(1, GridOperation.FindPrevious, Found)
                Case 3
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(2, GridOperation.FindPrevious, Found)
                Case 4
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(3, GridOperation.FindPrevious, Found)
                Case 5
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView6, 1, GridOperation.FindPrevious, Found)
                Case 6
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView9, 2, GridOperation.FindPrevious, Found)
                Case 7
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView16, 3, GridOperation.FindPrevious, Found)
                Case 8
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView17, 4, GridOperation.FindPrevious, Found)
            End Select

            ' Restores the idle caption so the next click starts a search again instead of
            ' cancelling.
            Button2.Text = "Find Previous"
            Cursor = Cursors.Arrow
            DisableEnableButtons(2, True)
            ' A cancelled run also ends with Found False, so CancelFlag decides whether Not Found
            ' is reported.
            If Found = False Then
                If CancelFlag = False Then
                    Message(Me, GetFindValue() & " Not Found")
                End If
            Else
                ToolTipShow("Found")
            End If

            Button2IsRunning = False
        Else
            ' Second click while running: it only signals the running operation through the shared
            ' CancelFlag and leaves the cleanup to the first click's code path.
            CancelFlag = True
        End If
    End Sub
#End Region

#Region " Find && Select All "
    ''' <summary>
    ''' Same start, cancel and restore cycle as Find Previous, using SelectAll. The caption uses
    ''' &amp;&amp; because a single &amp; in a WinForms button text marks a mnemonic. On success no
    ''' tooltip is shown; only a miss produces a message.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Static Button3IsRunning As Boolean
        If Button3.Text = "Find && Select All" Then
            If (From = 1 OrElse From = 2 OrElse From = 3 OrElse From = 4) AndAlso DBOpen = False Then
                Exit Sub
            ElseIf Button3IsRunning Then
                Exit Sub
            Else
                Button3IsRunning = True
            End If

            If Not (ToolTip1 Is Nothing) Then
                ToolTip1.Destroy()
            End If

            Button3.Text = "Cancel"
            Cursor = Cursors.WaitCursor
            CancelFlag = False

            DisableEnableButtons(3, False)
            Dim Found As Boolean
            Select Case From
                ' Case 1 has no body and 9 has no case, so for those targets Found stays False and
                ' Not Found is reported unless the run was cancelled.
                Case 1
                Case 2
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(1, GridOperation.SelectAll, Found)
                Case 3
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(2, GridOperation.SelectAll, Found)
                Case 4
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(3, GridOperation.SelectAll, Found)
                Case 5
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView6, 1, GridOperation.SelectAll, Found)
                Case 6
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView9, 2, GridOperation.SelectAll, Found)
                Case 7
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView16, 3, GridOperation.SelectAll, Found)
                Case 8
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView17, 4, GridOperation.SelectAll, Found)
            End Select

            Button3.Text = "Find && Select All"
            Cursor = Cursors.Arrow
            DisableEnableButtons(3, True)
            If Found = False Then
                If CancelFlag = False Then
                    Message(Me, GetFindValue() & " Not Found")
                End If
            End If

            Button3IsRunning = False
        Else
            CancelFlag = True
        End If
    End Sub
#End Region

#Region " Find && Replace All "
    ''' <summary>
    ''' Replaces every match on the target, with the same run and cancel cycle as the other find
    ''' buttons.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Static Button4IsRunning As Boolean
        Dim Found As Boolean
        If Button4.Text = "Find && Replace All" Then
            If (From = 1 OrElse From = 2 OrElse From = 3 OrElse From = 4) AndAlso DBOpen = False Then
                Exit Sub
            ElseIf TypeEditControl = 1 AndAlso TextBoxFR2.Text.Trim = String.Empty AndAlso MyMessageBox.Show(Me, "Replace Value Is Blank" & vbCr & vbCr & "Do You Want To Continue?", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            ElseIf Button4IsRunning Then
                Exit Sub
            Else
                Button4IsRunning = True
            End If

            If Not (ToolTip1 Is Nothing) Then
                ToolTip1.Destroy()
            End If

            Button4.Text = "Cancel"
            Cursor = Cursors.WaitCursor
            CancelFlag = False

            DisableEnableButtons(4, False)
            Select Case From
                ' After the Data_B replace, scrolls the selected node of DynDB_B's tree into view,
                ' but only when DynDB_B exists, its tree has nodes and IsSelectedNodes is True.
                Case 1, 9
                    Find_ReplaceAll_DeleteAll_Data_B(GridOperation.ReplaceAll, Found)
                    If Not (DynDB_B Is Nothing) Then
                        If DynDB_B.TreeView101.Nodes.Count > 0 Then
                            If DynDB_B.TreeView101.IsSelectedNodes = True Then
                                DynDB_B.TreeView101.SelectedNode.EnsureVisible()
                            End If
                        End If
                    End If
                Case 2
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(1, GridOperation.ReplaceAll, Found)
                Case 3
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(2, GridOperation.ReplaceAll, Found)
                Case 4
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(3, GridOperation.ReplaceAll, Found)
                Case 5
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView6, 1, GridOperation.ReplaceAll, Found)
                Case 6
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView9, 2, GridOperation.ReplaceAll, Found)
                Case 7
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView16, 3, GridOperation.ReplaceAll, Found)
                Case 8
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView17, 4, GridOperation.ReplaceAll, Found)
            End Select

            Button4.Text = "Find && Replace All"
            Cursor = Cursors.Arrow
            DisableEnableButtons(4, True)
            If Found = False Then
                If CancelFlag = False Then
                    Message(Me, GetFindValue() & " Not Found")
                End If
            End If

            Button4IsRunning = False
        Else
            CancelFlag = True
        End If
    End Sub
#End Region

#Region " Find && Delete All "
    ''' <summary>
    ''' Deletes every match after a confirmation worded for nodes on targets 1 and 9 and for rows on
    ''' all other targets.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        Static Button5IsRunning As Boolean
        Dim Found As Boolean
        If Button5.Text = "Find && Delete All" Then
            If (From = 1 OrElse From = 2 OrElse From = 3 OrElse From = 4) AndAlso DBOpen = False Then
                Exit Sub
            End If

            If From = 1 OrElse From = 9 Then
                If MyMessageBox.Show(Me, "Delete Found Nodes" & vbCr & vbCr & "Are You Sure?", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                    Exit Sub
                End If
            ElseIf MyMessageBox.Show(Me, "Delete Found Rows" & vbCr & vbCr & "Are You Sure?", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If

            ' Checked only after the confirmation has been answered, so the prompt can appear
            ' while a run is in progress and the new run is then still refused.
            If Button5IsRunning Then
                Exit Sub
            Else
                Button5IsRunning = True
            End If

            If Not (ToolTip1 Is Nothing) Then
                ToolTip1.Destroy()
            End If

            Button5.Text = "Cancel"
            Cursor = Cursors.WaitCursor
            CancelFlag = False

            DisableEnableButtons(5, False)
            Select Case From
                ' Same scroll-into-view step as Replace All, so the selected node of DynDB_B's
                ' tree is visible after the deletes.
                Case 1, 9
                    Find_ReplaceAll_DeleteAll_Data_B(GridOperation.DeleteAll, Found)
                    If Not (DynDB_B Is Nothing) Then
                        If DynDB_B.TreeView101.Nodes.Count > 0 Then
                            If DynDB_B.TreeView101.IsSelectedNodes = True Then
                                DynDB_B.TreeView101.SelectedNode.EnsureVisible()
                            End If
                        End If
                    End If
                Case 2
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(1, GridOperation.DeleteAll, Found)
                Case 3
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(2, GridOperation.DeleteAll, Found)
                Case 4
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(3, GridOperation.DeleteAll, Found)
                Case 5
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView6, 1, GridOperation.DeleteAll, Found)
                Case 6
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView9, 2, GridOperation.DeleteAll, Found)
                Case 7
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView16, 3, GridOperation.DeleteAll, Found)
                Case 8
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(fMain.DataGridView17, 4, GridOperation.DeleteAll, Found)
            End Select

            Button5.Text = "Find && Delete All"
            Cursor = Cursors.Arrow
            DisableEnableButtons(5, True)
            If Found = False Then
                If CancelFlag = False Then
                    Message(Me, GetFindValue() & " Not Found")
                End If
            End If

            Button5IsRunning = False
        Else
            CancelFlag = True
        End If
    End Sub
#End Region

#Region " Replace Selected Rows "
    ''' <summary>
    ''' Replaces values only in what the user has selected, not in search matches. The idle caption
    ''' is one of two texts, Node for targets 1 and 9 and Rows otherwise, and is rebuilt from From
    ''' at the end. No Found flag is used here, so no Not Found message appears.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        Static Button6IsRunning As Boolean
        If Button6.Text = "Replace Rows Selected" OrElse Button6.Text = "Replace Node Selected" Then
            If (From = 1 OrElse From = 2 OrElse From = 3 OrElse From = 4) AndAlso DBOpen = False Then
                Exit Sub
            ElseIf TypeEditControl = 1 AndAlso TextBoxFR2.Text.Trim = String.Empty AndAlso MyMessageBox.Show(Me, "Replace Value Is Blank" & vbCr & vbCr & "Do You Want To Continue?", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            ElseIf Button6IsRunning Then
                Exit Sub
            Else
                Button6IsRunning = True
            End If

            If Not (ToolTip1 Is Nothing) Then
                ToolTip1.Destroy()
            End If

            Button6.Text = "Cancel"
            Cursor = Cursors.WaitCursor
            CancelFlag = False

            DisableEnableButtons(6, False)
            Select Case From
                Case 1, 9
                    Replace_Data_B()
                Case 2

                    ' Local alias of DynDB_A. The Nothing test reads DynDB_A itself, and the alias
                    ' is set to Nothing after the block.
                    Dim Database As DynamicDatabase_A = DynDB_A
                    If Not DynDB_A Is Nothing Then
                        ' Index 0 is the All Channel Banks entry added by FillComboBox. At least
                        ' one of DataGrid11 to DataGrid21 must have a selected row; Replace_Data_A
                        ' is then called on all eleven grids in order, including grids with no
                        ' selection.
                        If ComboBox1.SelectedIndex = 0 Then
                            If IsDataGridRowSelected(Database.DataGrid11) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid12) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid13) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid14) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid15) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid16) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid17) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid18) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid19) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid20) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid21) = False Then
                                Message(Me, "Select At Least One Row")
                            Else
                                Replace_Data_A(Database.DataGrid11)
                                Replace_Data_A(Database.DataGrid12)
                                Replace_Data_A(Database.DataGrid13)
                                Replace_Data_A(Database.DataGrid14)
                                Replace_Data_A(Database.DataGrid15)
                                Replace_Data_A(Database.DataGrid16)
                                Replace_Data_A(Database.DataGrid17)
                                Replace_Data_A(Database.DataGrid18)
                                Replace_Data_A(Database.DataGrid19)
                                Replace_Data_A(Database.DataGrid20)
                                Replace_Data_A(Database.DataGrid21)
                            End If
                        Else
                            ' Single banks are found by control name: index n looks up tab page
                            ' "TabPage0" & n in TabControl5 and grid "DataGrid" & (n + 10) inside
                            ' it. For example, index 3 gives TabPage03 and DataGrid13.
                            Dim DataGrid As MyDataGrid_A = DirectCast(DirectCast(Database.TabControl5.Controls("TabPage0" & CStr(ComboBox1.SelectedIndex)), TabPage).Controls("DataGrid" & CStr(ComboBox1.SelectedIndex + 10)), MyDataGrid_A)
                            If IsDataGridRowSelected(DataGrid) = False Then
                                Message(Me, "Select At Least One Row")
                            Else
                                Replace_Data_A(DataGrid)
                            End If
                        End If
                    End If

                    Database = Nothing
                Case 3

                    Dim Database As DynamicDatabase_A = DynDB_A
                    If Not DynDB_A Is Nothing Then
                        ' Target 3 has a single grid, DataGrid3, and ignores ComboBox1.
                        If IsDataGridRowSelected(Database.DataGrid3) = False Then
                            Message(Me, "Select At Least One Row")
                        Else
                            Replace_Data_A(Database.DataGrid3)
                        End If
                    End If

                    Database = Nothing
                Case 4

                    Dim Database As DynamicDatabase_A = DynDB_A
                    If Not DynDB_A Is Nothing Then
                        ' Same all-banks rule as target 2, applied to DataGrid31 to DataGrid41.
                        If ComboBox1.SelectedIndex = 0 Then
                            If IsDataGridRowSelected(Database.DataGrid31) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid32) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid33) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid34) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid35) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid36) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid37) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid38) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid39) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid40) = False AndAlso _
                                IsDataGridRowSelected(Database.DataGrid41) = False Then
                                Message(Me, "Select At Least One Row")
                            Else
                                Replace_Data_A(Database.DataGrid31)
                                Replace_Data_A(Database.DataGrid32)
                                Replace_Data_A(Database.DataGrid33)
                                Replace_Data_A(Database.DataGrid34)
                                Replace_Data_A(Database.DataGrid35)
                                Replace_Data_A(Database.DataGrid36)
                                Replace_Data_A(Database.DataGrid37)
                                Replace_Data_A(Database.DataGrid38)
                                Replace_Data_A(Database.DataGrid39)
                                Replace_Data_A(Database.DataGrid40)
                                Replace_Data_A(Database.DataGrid41)
                            End If
                        Else
                            Dim TabText As String
                            ' Trunk bank tabs are named index + 29, except index 11, whose tab is
                            ' 4A; in this branch the grid is always DataGrid & (index + 30). For
                            ' example, index 1 gives TabPage30 and DataGrid31, and index 11 gives
                            ' TabPage4A and DataGrid41.
                            If ComboBox1.SelectedIndex = 11 Then
                                TabText = "4A"
                            Else
                                TabText = CStr(ComboBox1.SelectedIndex + 29)
                            End If
                            Dim DataGrid As MyDataGrid_A = DirectCast(DirectCast(Database.TabControl3.Controls("TabPage" & TabText), TabPage).Controls("DataGrid" & CStr(ComboBox1.SelectedIndex + 30)), MyDataGrid_A)
                            If IsDataGridRowSelected(DataGrid) = False Then
                                Message(Me, "Select At Least One Row")
                            Else
                                Replace_Data_A(DataGrid)
                            End If
                        End If
                    End If

                    Database = Nothing
                Case 5
                    ' Targets 5 to 8 have no selection check here; each passes its fMain grid to
                    ' Replace_Logging_Recording.
                    Replace_Logging_Recording(fMain.DataGridView6)
                Case 6
                    Replace_Logging_Recording(fMain.DataGridView9)
                Case 7
                    Replace_Logging_Recording(fMain.DataGridView16)
                Case 8
                    Replace_Logging_Recording(fMain.DataGridView17)
            End Select

            ' Restores the idle caption that matches the target, since the check at the top
            ' accepts both texts.
            If From = 1 OrElse From = 9 Then
                Button6.Text = "Replace Node Selected"
            Else
                Button6.Text = "Replace Rows Selected"
            End If
            Cursor = Cursors.Arrow
            DisableEnableButtons(6, True)

            Button6IsRunning = False
        Else
            CancelFlag = True
        End If
    End Sub
#End Region

#Region " Delete Selected Rows "
    ''' <summary>
    ''' Deletes the selected nodes or rows of the target after a confirmation. Unlike Find &amp;
    ''' Delete All it acts on the current selection rather than on search matches, and it reports
    ''' nothing afterwards.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button7.Click
        Static Button7IsRunning As Boolean
        If Button7.Text = "Delete Rows Selected" OrElse Button7.Text = "Delete Node Selected" Then
            If (From = 1 OrElse From = 2 OrElse From = 3 OrElse From = 4) AndAlso DBOpen = False Then
                Exit Sub
            End If

            ' Prompt wording follows the target, nodes for 1 and 9 and rows otherwise; Cancel
            ' leaves before anything is changed.
            If From = 1 OrElse From = 9 Then
                If MyMessageBox.Show(Me, "Delete Selected Nodes" & vbCr & vbCr & "Are You Sure?", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                    Exit Sub
                End If
            ElseIf MyMessageBox.Show(Me, "Delete Selected Rows" & vbCr & vbCr & "Are You Sure?", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If

            If Button7IsRunning Then
                Exit Sub
            Else
                Button7IsRunning = True
            End If

            If Not (ToolTip1 Is Nothing) Then
                ToolTip1.Destroy()
            End If

            Button7.Text = "Cancel"
            Cursor = Cursors.WaitCursor
            CancelFlag = False

            DisableEnableButtons(7, False)
            ' Targets 1 and 9 go to different objects, DynDB_B for 1 and DynDB_C for 9. Targets 2,
            ' 3 and 4 call the same DynDB_A method with 3, 6 and 9 and the scope index from
            ' ComboBox1, and targets 5 to 8 each call their own fMain method, all passing True.
            Select Case From
                Case 1
                    If Not DynDB_B Is Nothing Then
                        DynDB_B.DeleteSystem_Group_Channel()
                    End If
                Case 9
                    If Not DynDB_C Is Nothing Then
                        DynDB_C.DeleteNodes(False)
                    End If
                Case 2
                    If Not DynDB_A Is Nothing Then
                        DynDB_A.MoveCopyDeleteRows(True, 3, ComboBox1.SelectedIndex)
                    End If
                Case 3
                    If Not DynDB_A Is Nothing Then
                        DynDB_A.MoveCopyDeleteRows(True, 6, ComboBox1.SelectedIndex)
                    End If
                Case 4
                    If Not DynDB_A Is Nothing Then
                        DynDB_A.MoveCopyDeleteRows(True, 9, ComboBox1.SelectedIndex)
                    End If
                Case 5
                    fMain.DeleteHistoryRowsSelected(True)
                Case 6
                    fMain.DeleteRecordFilesSelected(True)
                Case 7
                    fMain.DeleteUIDRowsSelected(True)
                Case 8
                    fMain.DeleteFTORowsSelected(True)
            End Select

            If From = 1 OrElse From = 9 Then
                Button7.Text = "Delete Node Selected"
            Else
                Button7.Text = "Delete Rows Selected"
            End If

            Cursor = Cursors.Arrow
            DisableEnableButtons(7, True)

            Button7IsRunning = False
        Else
            CancelFlag = True
        End If
    End Sub
#End Region

#Region " Close "
    ''' <summary>
    ''' Raises CancelFlag so a running operation can see the cancel, then lets pending window
    ''' messages be handled through DoEvents before the form closes.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        CancelFlag = True
        Application.DoEvents()
        Close()
    End Sub
#End Region

#Region " Fill ComboBox "
    ''' <summary>
    ''' Fills the scope list ComboBox1 and the field list ComboBox3 for the current target, plus the
    ''' type list ComboBox2 for target 9. Each entry is a MyList holding display text and hidden
    ''' data; for grid targets the hidden data is the column's MappingName or Name, which identifies
    ''' the field whatever its header says. Items are only ever added here, so the lists need to
    ''' start empty.
    ''' </summary>
    Private Sub FillComboBox()
        ' Sort keys for the DataGridView targets, one "DisplayIndex,HeaderText,Name" string per
        ' visible column.
        Dim AL As List(Of String) = New List(Of String)
        Dim Line As String()
        Select Case From
            Case 1
                If Not DynDB_B Is Nothing Then
                    Dim Column, ColumnCount As Integer
                    Dim MyList As MyList

                    ' DynDB_B fills ComboBox1 with MyList items, and the loop below relabels each
                    ' of them.
                    DynDB_B.GetDatabaseSystemsWithSystemName(ComboBox1)

                    ' Column is an item index here; with no systems ColumnCount is -1 and the loop
                    ' body never runs.
                    ColumnCount = ComboBox1.Items.Count - 1
                    For Column = 0 To ColumnCount
                        MyList = DirectCast(ComboBox1.Items(Column), MyList)
                        ' A HiddenData of CNV or RACE gets the Conventional suffix, and anything
                        ' else, including an empty value, gets Trunking; under Option Compare Text
                        ' a lowercase cnv also matches. For example, a system shown as Metro with
                        ' HiddenData CNV becomes Metro - Conventional.
                        If MyList.HiddenData = "CNV" OrElse MyList.HiddenData = "RACE" Then
                            MyList.Data += " - Conventional"
                            ' Writing a new MyList back into the slot, rather than only editing
                            ' Data, lets the ComboBox show the new text.
                            ComboBox1.Items(Column) = New MyList(MyList.Data, MyList.HiddenData)
                        Else
                            MyList.Data += " - Trunking"
                            ComboBox1.Items(Column) = New MyList(MyList.Data, MyList.HiddenData)
                        End If
                    Next
                    ' Inserted after the relabel loop so it gets no suffix, and at index 0 so that
                    ' index 0 means every system.
                    ComboBox1.Items.Insert(0, New MyList("All Systems", String.Empty))
                End If
            Case 2
                If Not DynDB_A Is Nothing Then
                    ' Index 0 is the all-banks entry and indexes 1 to 11 are single banks.
                    ' Button6_Click turns these indexes into tab and grid names, so the order must
                    ' stay as it is.
                    ComboBox1.Items.Add(New MyList("All Channel Banks", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 1", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 2", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 3", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 4", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 5", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 6", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 7", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 8", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 9", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 10", String.Empty))
                    ComboBox1.Items.Add(New MyList("Channel Bank 11", String.Empty))

                    ' The field list comes only from DataGrid11's first table style and takes only
                    ' editable columns. Headers are expanded for display (Att to Attenuate, LO to
                    ' Lockout, Rec to Record) while the MappingName stays as hidden data.
                    ' String.Replace is case-sensitive and matches any substring, so a header Rec
                    ' Att becomes Record Attenuate.
                    For Each DataGridColumnStyle As DataGridColumnStyle In DynDB_A.DataGrid11.TableStyles(0).GridColumnStyles
                        If DataGridColumnStyle.ReadOnly = False Then
                            ComboBox3.Items.Add(New MyList(DataGridColumnStyle.HeaderText.Replace("Att", "Attenuate").Replace("LO", "Lockout").Replace("Rec", "Record"), DataGridColumnStyle.MappingName))
                        End If
                    Next
                End If
            Case 3
                If Not DynDB_A Is Nothing Then
                    ' Target 3 fills only the field list, from DataGrid3, and leaves ComboBox1
                    ' empty.
                    For Each DataGridColumnStyle As DataGridColumnStyle In DynDB_A.DataGrid3.TableStyles(0).GridColumnStyles
                        If DataGridColumnStyle.ReadOnly = False Then
                            ComboBox3.Items.Add(New MyList(DataGridColumnStyle.HeaderText, DataGridColumnStyle.MappingName))
                        End If
                    Next
                End If
            Case 4
                If Not DynDB_A Is Nothing Then
                    ' Same layout as the channel banks: 0 for all banks and 1 to 11 for single
                    ' banks, read back by Button6_Click.
                    ComboBox1.Items.Add(New MyList("All Trunk Banks", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 1", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 2", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 3", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 4", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 5", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 6", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 7", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 8", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 9", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 10", String.Empty))
                    ComboBox1.Items.Add(New MyList("Trunk Bank 11", String.Empty))

                    ' Unlike target 2, headers are used as they are.
                    For Each DataGridColumnStyle As DataGridColumnStyle In DynDB_A.DataGrid31.TableStyles(0).GridColumnStyles
                        If DataGridColumnStyle.ReadOnly = False Then
                            ComboBox3.Items.Add(New MyList(DataGridColumnStyle.HeaderText, DataGridColumnStyle.MappingName))
                        End If
                    Next
                End If
            Case 5
                ' Only visible columns are offered. Each key starts with DisplayIndex padded to
                ' two digits so that the string sort follows on-screen order: 2 becomes 02 and
                ' sorts before 10, whereas an unpadded 2 would sort after 10. The padding holds
                ' this order for indexes 0 to 99.
                For Each Column As DataGridViewColumn In fMain.DataGridView6.Columns
                    If Column.Visible = True Then
                        AL.Add(Column.DisplayIndex.ToString("00") & "," & Column.HeaderText.Replace("Mod.", "Modulation") & "," & Column.Name)
                    End If
                Next
                AL.Sort()
                For Each Item As String In AL
                    ' Splitting on commas gives index, header and name; Line(1) and Line(2) are
                    ' the header and the name only while neither one contains a comma.
                    Line = Item.Split(","c)
                    ComboBox3.Items.Add(New MyList(Line(1), Line(2)))
                Next
            Case 6
                For Each Column As DataGridViewColumn In fMain.DataGridView9.Columns
                    If Column.Visible = True Then
                        AL.Add(Column.DisplayIndex.ToString("00") & "," & Column.HeaderText & "," & Column.Name)
                    End If
                Next
                AL.Sort()
                For Each Item As String In AL
                    Line = Item.Split(","c)
                    ComboBox3.Items.Add(New MyList(Line(1), Line(2)))
                Next
                ' Adds a fixed Non-Existing field after the sorted columns, with the same text as
                ' display and as hidden data.
                ComboBox3.Items.Add(New MyList("Non-Existing", "Non-Existing"))
            Case 7
                For Each Column As DataGridViewColumn In fMain.DataGridView16.Columns
                    If Column.Visible = True Then
                        AL.Add(Column.DisplayIndex.ToString("00") & "," & Column.HeaderText & "," & Column.Name)
                    End If
                Next
                AL.Sort()
                For Each Item As String In AL
                    Line = Item.Split(","c)
                    ComboBox3.Items.Add(New MyList(Line(1), Line(2)))
                Next
            Case 8
                For Each Column As DataGridViewColumn In fMain.DataGridView17.Columns
                    If Column.Visible = True Then
                        AL.Add(Column.DisplayIndex.ToString("00") & "," & Column.HeaderText & "," & Column.Name)
                    End If
                Next
                AL.Sort()
                For Each Item As String In AL
                    Line = Item.Split(","c)
                    ComboBox3.Items.Add(New MyList(Line(1), Line(2)))
                Next
            Case 9
                ' Target 9 loads its systems from DynDB_C and a fixed list of node types into
                ' ComboBox2. Its field list is built later by SetDataEntryPanel from the type
                ' chosen in ComboBox2.
                If Not DynDB_C Is Nothing Then
                    DynDB_C.GetDatabaseSystemsWithSystemName(ComboBox1)
                    ComboBox2.Items.AddRange({"Conventional", "Trunk", "C-Group", "T-Group", "Site", "C-Freq", "T-Freq", "TGID", "UnitIds"})
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the field list ComboBox3 and the data entry panel while keeping the user's chosen
    ''' field where possible. The current text is saved first because the list is cleared and
    ''' refilled. Only target 9 reloads field names here, from DynDB_C using the type in ComboBox2;
    ''' the panel layout then depends on _RadioType, and several radio types share one routine.
    ''' </summary>
    Private Sub SetDataEntryPanel()
        Dim s As String

        s = ComboBox3.Text

        ComboBox3.Items.Clear()
        If From = 9 Then ComboBox3.Items.AddRange(DynDB_C.FindReplaceFields(ComboBox2.Text))

        ' A radio type not listed here matches no case and leaves the panel as it is.
        Select Case _RadioType
            Case RadioType.BCD996T
                SetDataEntryPanel996()
            Case RadioType.BCT15
                SetDataEntryPanel15()
            Case RadioType.BCD396T
                SetDataEntryPanel396()
            Case RadioType.BR330T
                SetDataEntryPanel330()
            Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC
                SetDataEntryPanel346XT_15X()
            Case RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                SetDataEntryPanel396XT_996XT()
        End Select

        ' Putting the saved text back reselects a field with the same name if the new list has
        ' one. If none matches and the list is not empty, the first field is selected, so a field
        ' is chosen whenever the list has any.
        ComboBox3.Text = s
        If ComboBox3.Items.Count > 0 AndAlso ComboBox3.SelectedIndex = -1 Then
            ComboBox3.SelectedIndex = 0
        End If
    End Sub
#End Region

End Class
