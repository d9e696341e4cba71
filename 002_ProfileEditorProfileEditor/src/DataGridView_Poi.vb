''' <summary>
''' Grid of points of interest, each row holding a name, latitude, longitude, range and a "Get"
''' button, kept in step with the "InterestingLocation" lines of Main.PfList. Init must run first,
''' because it creates the five columns every method indexes by position. Rows come from SetControl,
''' or from Append, which takes a name from FrmPoiName and the position fields of Main.fMain.
''' Append, Remove and a changed Name cell all end in UpdateList, which rebuilds those profile lines
''' and marks the profile modified when the list's hash changes. Recall copies one row back to the
''' main form, and the button column opens the row in GoogleMaps.
''' </summary>
Public Class DataGridView_Poi
    Inherits DataGridView_PF

    ''' <summary>
    ''' Cell text captured on CellEnter; CellLeave compares against it to skip unchanged names.
    ''' </summary>
    Private _BeforeLostFocusText As String

    Friend WithEvents ContextMenuStrip1 As DMContextMenuStrip
    Friend WithEvents ToolStripMenuItemRecall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemRemove As System.Windows.Forms.ToolStripMenuItem

    Sub New()
        ' The menu is built here and shown only from the right-click handler, not assigned to the
        ' grid's ContextMenuStrip property.
        InitializeContextMenuStrip1()
    End Sub

    Private Sub InitializeContextMenuStrip1()
        ContextMenuStrip1 = New DMContextMenuStrip()
        ToolStripMenuItemRecall = New System.Windows.Forms.ToolStripMenuItem()
        ToolStripMenuItemRemove = New System.Windows.Forms.ToolStripMenuItem()

        ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripMenuItemRecall, ToolStripMenuItemRemove})
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        ContextMenuStrip1.Size = New System.Drawing.Size(166, 92)

        ToolStripMenuItemRecall.Name = "ToolStripMenuItemRecall"
        ToolStripMenuItemRecall.Size = New System.Drawing.Size(165, 22)
        ToolStripMenuItemRecall.Text = "Recall"

        ToolStripMenuItemRemove.Name = "ToolStripMenuItemRemove"
        ToolStripMenuItemRemove.Size = New System.Drawing.Size(165, 22)
        ToolStripMenuItemRemove.Text = "Remove"
    End Sub

    Sub Init()
        ' Rows are cleared before columns, leaving an empty grid with columns 0 name, 1 latitude,
        ' 2 longitude, 3 range and 4 button.
        Rows.Clear()
        Columns.Clear()
        FormatGrid()
    End Sub

    WriteOnly Property SetControl() As String()
        Set(value As String())
            ' Element 0 is unused; elements 1 to 4 fill name, latitude, longitude and range, so
            ' the array needs at least five entries.
            Rows.Add(New Object() {value(1), value(2), value(3), value(4), "Get"})

            If RowCount > 0 Then
                ' Clears the selection of the first cell after a row is added.
                Item(0, 0).Selected = False
            End If
        End Set
    End Property

    Private Sub Me_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellEnter
        ' A null cell is recorded as empty, so CellLeave treats it as changed.
        If CurrentCell.Value IsNot Nothing Then
            _BeforeLostFocusText = CurrentCell.Value.ToString
        Else
            _BeforeLostFocusText = String.Empty
        End If
    End Sub

    Private Sub Me_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellLeave
        ' Only the Name column is editable, so only its edits need writing back to the profile.
        If Columns.Item(e.ColumnIndex).Name <> "Name" Then
            Exit Sub
        End If

        ' A cleared cell becomes an empty string so the ToString calls here and in UpdateList
        ' never meet Nothing.
        If CurrentCell.Value Is Nothing Then
            CurrentCell.Value = String.Empty
        End If

        ' Skips when the name is unchanged, e.g. entered as "Home" and left as "Home"; an empty
        ' starting text never skips, so a cell that started empty always rewrites the list.
        If Not String.IsNullOrEmpty(_BeforeLostFocusText) AndAlso _
            _BeforeLostFocusText <> String.Empty AndAlso _
            _BeforeLostFocusText = CurrentCell.Value.ToString Then
            Exit Sub
        End If

        ' Column 0 is the Name column, so the edited value is stored in its own row before
        ' UpdateList reads every row.
        Rows(e.RowIndex).Cells(0).Value = CurrentCell.Value
        UpdateList()
    End Sub

    Private Sub FormatGrid()
        Dim ColName As New DataGridViewTextBoxColumn
        Dim ColLatitude As New DataGridViewTextBoxColumn
        Dim ColLongitude As New DataGridViewTextBoxColumn
        Dim ColRange As New DataGridViewTextBoxColumn
        Dim ColGoogleMap As New DataGridViewButtonColumn

        With ColName
            .Name = "Name"
            .HeaderText = "Name"
            .Width = 250
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = False
            .MaxInputLength = 64
        End With

        With ColLatitude
            .Name = "Latitude"
            .HeaderText = "Latitude"
            .Width = 120
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
        End With

        With ColLongitude
            .Name = "Longitude"
            .HeaderText = "Longitude"
            .Width = 120
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
        End With

        With ColRange
            .Name = "Range"
            .HeaderText = "Range"
            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
        End With

        With ColGoogleMap
            .Name = "GoogleMap"
            .HeaderText = "Google Map"
            .Width = 140
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Columns.Add(ColName)
        Columns.Add(ColLatitude)
        Columns.Add(ColLongitude)
        Columns.Add(ColRange)
        Columns.Add(ColGoogleMap)
    End Sub

    Private Sub ListView_Poi_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ContextMenuStrip1.Show(System.Windows.Forms.Cursor.Position)
        End If
    End Sub

    Private Sub ToolStripMenuItemRecall_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemRecall.Click
        Recall()
    End Sub

    Private Sub ToolStripMenuItemRemove_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemRemove.Click
        Remove()
    End Sub

    Sub Append()
        ' At 32 rows a message is shown and nothing is added.
        If Rows.Count >= 32 Then
            General.Message(Me, "Maximum locations are 32")
            Exit Sub
        End If

        ' Each row's name, position and range are passed to FrmPoiName; every cell must hold a
        ' value here.
        Dim CurrentList As New List(Of String())

        For Each row As DataGridViewRow In Rows
            CurrentList.Add(New String() {row.Cells(0).Value.ToString, _
                                          row.Cells(1).Value.ToString, _
                                          row.Cells(2).Value.ToString, _
                                          row.Cells(3).Value.ToString})
        Next

        Dim frm As FrmPoiName = New FrmPoiName(CurrentList)
        Dim rc As DialogResult = frm.ShowDialog

        If rc = DialogResult.OK Then
            ' New rows take the dialog's name and the position and range shown on the main form.
            Rows.Add(New Object() {frm.FileNameTextBox.Text, _
                                   Main.fMain.CurrentLatitude_TextBox.Text, _
                                   Main.fMain.CurrentLongitude_TextBox.Text, _
                                   Main.fMain.CurrentRange_ComboBox.Text, _
                                   "Get"})
        End If

        ' Runs even after a cancelled dialog; the hash comparison then finds no change.
        UpdateList()
    End Sub

    Sub Remove()
        ' Walking from the last row down keeps unvisited indexes valid after each RemoveAt.
        For i As Integer = Rows.Count - 1 To 0 Step -1
            If Rows.Item(i).Selected = True Then
                Rows.RemoveAt(i)
            End If
        Next

        UpdateList()
    End Sub

    Sub Recall()
        ' Works only with exactly one selected row; none or several do nothing.
        If SelectedRows.Count <> 1 Then
            Exit Sub
        End If

        Main.fMain.CurrentLatitude_TextBox.Text = SelectedRows.Item(0).Cells.Item(1).Value.ToString
        Main.fMain.CurrentLongitude_TextBox.Text = SelectedRows.Item(0).Cells.Item(2).Value.ToString
        Main.fMain.CurrentRange_ComboBox.Text = SelectedRows.Item(0).Cells.Item(3).Value.ToString
        Main.fMain.CurrentLatitude_TextBox.UpdateTextList(False)
        Main.fMain.CurrentLongitude_TextBox.UpdateTextList(False)
        Main.fMain.CurrentRange_ComboBox.UpdateTextList()
    End Sub

    Sub UpdateText()
        For Each row As DataGridViewRow In Rows
            ' Each coordinate cell is replaced by GpsDms.ConvertToDegOrToDms of its text; the
            ' profile list is not touched.
            row.Cells(1).Value = GpsDms.ConvertToDegOrToDms(row.Cells(1).Value.ToString)
            row.Cells(2).Value = GpsDms.ConvertToDegOrToDms(row.Cells(2).Value.ToString)
        Next
    End Sub

    Sub UpdateList()
        ' Hash of the profile list before the rewrite, compared afterwards to decide whether
        ' anything changed.
        Dim hash1 As Long = General.GetHashCodeList(Main.PfList)
        Dim PoiList As New List(Of String)

        For Each row As DataGridViewRow In Rows
            ' One tab-separated line per row: the keyword, name, latitude and longitude through
            ' GpsDms.ToDecimalDegree, then range.
            PoiList.Add("InterestingLocation" & vbTab & _
                        row.Cells(0).Value.ToString & vbTab & _
                        GpsDms.ToDecimalDegree(row.Cells(1).Value.ToString) & vbTab & _
                        GpsDms.ToDecimalDegree(row.Cells(2).Value.ToString) & vbTab & _
                        row.Cells(3).Value.ToString)
        Next

        ' Every old InterestingLocation line is dropped, walking backwards so removals don't shift
        ' unvisited indexes.
        For i As Integer = Main.PfList.Count - 1 To 0 Step -1
            If Main.PfList.Item(i).StartsWith("InterestingLocation") Then
                Main.PfList.RemoveAt(i)
            End If
        Next

        Dim StartIndex As Integer = -1

        ' The new lines belong directly before the first line starting with "ServiceType".
        For i As Integer = 0 To Main.PfList.Count - 1
            If Main.PfList.Item(i).StartsWith("ServiceType") Then
                StartIndex = i
                Exit For
            End If
        Next

        ' They are inserted only when that line is at index 2 or later; with no such line, or one
        ' at index 0 or 1, the old lines are removed and none are added back.
        If StartIndex > 1 Then
            Main.PfList.InsertRange(StartIndex, PoiList)
        End If

        Dim hash2 As Long = General.GetHashCodeList(Main.PfList)

        ' Example: leaving the list unchanged gives an identical hash, so the modified flag and
        ' caption stay as they were.
        If hash1 <> hash2 Then
            Main.ProfileModified = True
            Main.fMain.UpdateCaption()
        End If
    End Sub

    Private Sub Me_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellContentClick
        ' Ignores the header row (index -1) and every column but 4, the "Get" button column.
        If e.RowIndex = -1 OrElse e.ColumnIndex <> 4 Then
            Exit Sub
        End If

        Dim CurrentList As New List(Of String())
        ' One entry: the name prefixed with "POI: ", an empty field, decimal-degree latitude and
        ' longitude, range and the row index as text.
        CurrentList.Add(New String() {"POI: " & CurrentRow.Cells(0).Value.ToString, String.Empty, _
                                      GpsDms.ToDecimalDegree(CurrentRow.Cells(1).Value.ToString), _
                                      GpsDms.ToDecimalDegree(CurrentRow.Cells(2).Value.ToString), _
                                      CurrentRow.Cells(3).Value.ToString, e.RowIndex.ToString})

        ' The shared GoogleMaps instance is created on first use and reused afterwards.
        If Main.GoogleMaps1 Is Nothing Then
            Main.GoogleMaps1 = New GoogleMaps
        End If

        Main.GoogleMaps1.WebBrowser(CurrentList)
    End Sub
End Class
