Imports System.IO

Partial Public Class DataGridView_ScanSelection
   Inherits DMDataGridView

   Public Sub New()
      ' Initialize the context menu strip
      InitializeContextMenuStrip1()

   End Sub

   Public Sub Init()
      ' Columns are cleared too, so calling Init again adds no second set of columns.
      Rows.Clear()
      Columns.Clear()
      FormatGrid()
   End Sub

   Public Sub SetControl()
      Rows.Clear()

      Main.fMain.Label77.Visible = True
      Me.Top = Main.fMain.Label77.Bottom + 20
      Me.Height = Me.Parent.Height - Me.Top - 4

      Main.fMain.Label82.Visible = True
      Main.fMain.listBox_Systems.Top = Main.fMain.Label82.Bottom
      Main.fMain.listBox_Systems.Height = Main.fMain.listBox_Systems.Parent.Height - Main.fMain.listBox_Systems.Top

      ' The layout above is for the case with no database file. Without DBFile_C the grid stays
      ' empty and the labels stay visible.
      If Not File.Exists(Main.DBFile_C) Then Exit Sub

      Main.fMain.Label77.Visible = False
      Main.fMain.DmLabel2.Top = Main.fMain.Label77.Top
      Me.Top = Main.fMain.DmLabel2.Bottom + 4
      Me.Height = Me.Parent.Height - Me.Top - 4

      Main.fMain.Label82.Visible = False
      Main.fMain.listBox_Systems.Top = Main.fMain.Label82.Top
      Main.fMain.listBox_Systems.Height = Main.fMain.listBox_Systems.Parent.Height - Main.fMain.listBox_Systems.Top

      ' Make sure the FList has been loaded before calling this method
      'Favorites list file has been properly loaded, add its
      'entry data to the grid

      Dim split() As String
      ' Fields used per entry: 0 is the record type, 1 the name and 2 a file name beside DBFile_C.
      ' Field 3 feeds column 5, 4 feeds column 1, and 5 and 6 feed columns 3 and 4.
      For Each entry As String In Main.FlList
         split = SplitTab(entry)

         If split(0).Trim <> "F-List" Then
            Continue For
         Else

            ' An entry with too few fields, or whose file is missing, throws inside this block and
            ' is skipped without a row.
            Try

               Dim filename As String

               filename = Path.GetDirectoryName(Main.DBFile_C) & "\" & split(2)

               Dim fi As New FileInfo(filename)
               ' / is floating-point and CLng rounds the result. Example: 5000 bytes gives 5512 /
               ' 1024 ≈ 5.38, shown as "5 KB".
               Dim FileSizeString As String = String.Empty
               ' Convert to KB, rounded to a whole number
               FileSizeString = CLng((fi.Length + 512) / 1024).ToString("N0") & " KB"

               'fi.Name = file name portion (with ext)

               'Mark the selection in the grid anything found in the live checklist matches
               Dim monitor As Boolean
               Dim quickKey As Boolean

               ' The checkbox state comes from DlList, not from the entry itself.
               monitor = SearchList(split(1), 1, Main.DlList)
               quickKey = ConvertHpdbOff_OnToFalseTrue(split(4), "")

               ' Column 1 on implies column 2 on, and column 2 off clears column 1.
               If quickKey Then monitor = True
               If Not monitor Then quickKey = False

               ' Values follow FormatGrid's column order. "Off" becomes "None" and "On" becomes
               ' "Yes" to match the combobox items, and Me_CellValueChanged maps them back.
               ' The row holds its values before it is added, so filling raises no CellValueChanged.
               Dim row As New DataGridViewRow
               row.CreateCells(Me, New Object() {split(1),
                                      quickKey,
                                      monitor,
                                      split(5).Replace("Off", "None"),
                                      split(6).Replace("Off", "None"),
                                      If(split(3) = "On", "Yes", "No"),
                                      fi.Name,
                                      FileSizeString})
               Rows.Add(row)
            Catch ex As Exception
            End Try
         End If
      Next

      If RowCount > 0 Then Rows(0).Cells(0).Selected = False
   End Sub

   ''' <summary>
   ''' Commits on the first change so checkbox and combobox edits reach Me_CellValueChanged at once.
   ''' </summary>
   Private Sub Me_EndEditMode(sender As Object, e As EventArgs) Handles Me.CurrentCellDirtyStateChanged
      If IsCurrentCellDirty Then CommitEdit(DataGridViewDataErrorContexts.Commit)
   End Sub

   ''' <summary>
   ''' Push edited Fav List data by user to the corresponding Favorites List array element
   ''' </summary>
   ''' <remarks>
   ''' Called by user edit data entry.
   ''' </remarks>
   Private Sub Me_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellValueChanged
      If e.RowIndex = -1 Then Exit Sub

      Dim itemName As String = Rows(e.RowIndex).Cells(0).Value.ToString
      Dim value As String
      Dim index As Integer
      Dim split() As String
      Dim rowName As String

      Select Case e.ColumnIndex
         Case 1
            ' Column 1 is stored in field 4. Every FlList entry that matches after
            ' ReplaceNoSpacesToLower and Trim is updated, not just the first.
            value = If(Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString = "True", "On", "Off")
            For index = 0 To Main.FlList.Count - 1
               split = SplitTab(Main.FlList(index))
               'Locate the whole item in the Favorites List for this name
               If ReplaceNoSpacesToLower(split(1)).Trim = ReplaceNoSpacesToLower(itemName).Trim Then
                  'Replace the item's Quick Key field
                  split(4) = value
                  'Reassemble the item back into the Favorites List array
                  Main.FlList(index) = String.Join(ChrW(9), split)
               End If
            Next
            ' Setting column 2 raises CellValueChanged again for that column, which rebuilds
            ' DlList. Column 1 on forces column 2 on, the same pairing SetControl applies.
            If value = "On" Then Rows(e.RowIndex).Cells(2).Value = True

         Case 2
            value = If(Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString = "True", "On", "Off")
            ' DlList is rebuilt from scratch from every row with column 2 checked, in grid order.
            ' Each row takes the first FlList entry whose name matches exactly; unlike the other
            ' cases, case and spaces count here.
            Main.DlList.Clear()
            For Each row As DataGridViewRow In Rows
               If CBool(row.Cells(2).Value) Then
                  rowName = row.Cells(0).Value.ToString
                  For Each entry As String In Main.FlList
                     split = SplitTab(entry)
                     If split(1) = rowName Then
                        Main.DlList.Add(entry)
                        Exit For
                     End If
                  Next
               End If
            Next
            ' Column 2 off clears column 1, keeping the pairing set in SetControl.
            If value = "Off" Then Rows(e.RowIndex).Cells(1).Value = False

         Case 3
            value = CurrentCell.Value.ToString
            'Locate the whole item in the Favorites List for this name
            For index = 0 To Main.FlList.Count - 1
               split = SplitTab(Main.FlList(index))
               If ReplaceNoSpacesToLower(split(1)).Trim = ReplaceNoSpacesToLower(itemName).Trim Then
                  'Replace the item's field shown in the Quick Key column
                  split(5) = value.Replace("None", "Off")
                  'Reassemble the item back into the Favorites List array
                  Main.FlList(index) = String.Join(ChrW(9), split)
               End If
            Next

         Case 4
            value = CurrentCell.Value.ToString
            'Locate the whole item in the Favorites List for this name
            For index = 0 To Main.FlList.Count - 1
               split = SplitTab(Main.FlList(index))
               If ReplaceNoSpacesToLower(split(1)).Trim = ReplaceNoSpacesToLower(itemName).Trim Then
                  'Replace the item's field shown in the Number Tag column
                  split(6) = value.Replace("None", "Off")
                  'Reassemble the item back into the Favorites List array
                  Main.FlList(index) = String.Join(ChrW(9), split)
               End If
            Next

         Case 5
            value = CurrentCell.Value.ToString
            'Locate the whole item in the Favorites List for this name
            For index = 0 To Main.FlList.Count - 1
               split = SplitTab(Main.FlList(index))
               If ReplaceNoSpacesToLower(split(1)).Trim = ReplaceNoSpacesToLower(itemName).Trim Then
                  'Replace the item's Location Control field
                  split(3) = value.Replace("No", "Off").Replace("Yes", "On")
                  'Reassemble the item back into the Favorites List array
                  Main.FlList(index) = String.Join(ChrW(9), split)
               End If
            Next

      End Select
      ' Any edit in a data row, in any column, marks the profile modified.
      Main.ProfileModified = True
      Main.fMain.UpdateCaption()
   End Sub

   Private Sub FormatGrid()
      Dim Name As New DataGridViewTextBoxColumn
      Dim Monitor As New DMDataGridViewCheckBoxColumn
      Dim Download As New DMDataGridViewCheckBoxColumn
      Dim QuickKey As New DataGridViewComboBoxColumn
      Dim NumberTag As New DataGridViewComboBoxColumn
      Dim LocationControl As New DataGridViewComboBoxColumn
      Dim fileName As New DataGridViewTextBoxColumn
      Dim FileSize As New DataGridViewTextBoxColumn
      Dim EndValue As String

      With Name
         .Name = "Name"
         .HeaderText = "Favorites Lists Name"
         .Width = 420
         .SortMode = DataGridViewColumnSortMode.NotSortable
         .ReadOnly = True
      End With

      With Monitor
         .Name = "Monitor"
         .HeaderText = "Monitor"
         .FlatStyle = FlatStyle.Flat
         .Width = 70
         .SortMode = DataGridViewColumnSortMode.NotSortable
         .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
      End With

      With Download
         .Name = "Download"
         .HeaderText = "Download (write)"
         .FlatStyle = FlatStyle.Flat
         .Width = 110
         .SortMode = DataGridViewColumnSortMode.NotSortable
         .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
         .ReadOnly = True
         .Visible = False
      End With

      With QuickKey
         .Name = "QuickKey"
         .HeaderText = "Quick Key"
         .FlatStyle = FlatStyle.Flat
         .Width = 80
         .SortMode = DataGridViewColumnSortMode.NotSortable

         ' Items are "None" then "0" to "99", 101 in all. The trailing comma is removed so Split
         ' adds no empty item. A cell value outside this list makes the grid raise DataError.
         EndValue = "None,"
         For i As Integer = 0 To 99
            EndValue = EndValue & i.ToString & ","
         Next
         EndValue = EndValue.Remove(EndValue.Length - 1, 1)
         .Items.AddRange(Split(EndValue, ","))
      End With

      With NumberTag
         .Name = "NumberTag"
         .HeaderText = "Number Tag"
         .FlatStyle = FlatStyle.Flat
         .Width = 90
         .SortMode = DataGridViewColumnSortMode.NotSortable

         EndValue = "None,"
         For i As Integer = 0 To 99
            EndValue = EndValue & i.ToString & ","
         Next
         EndValue = EndValue.Remove(EndValue.Length - 1, 1)
         .Items.AddRange(Split(EndValue, ","))
      End With

      With LocationControl
         .Name = "LocationControl"
         .HeaderText = "Location Control"
         .FlatStyle = FlatStyle.Flat
         .Width = 115
         .SortMode = DataGridViewColumnSortMode.NotSortable
         .Items.Add("No")
         .Items.Add("Yes")
      End With

      With fileName
         .Name = "FileName"
         .HeaderText = "File Name"
         .Width = 100
         .SortMode = DataGridViewColumnSortMode.NotSortable
         .ReadOnly = True
      End With

      With FileSize
         .Name = "FileSize"
         .HeaderText = "File Size"
         .Width = 70
         .SortMode = DataGridViewColumnSortMode.NotSortable
         .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
         .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
         .ReadOnly = True
      End With

      ' Other code addresses columns by index: 0 is the name, 1 and 2 are checkboxes, 3 to 5 are
      ' comboboxes. This order must match SetControl's Rows.Add and the Select Case in
      ' Me_CellValueChanged.
      Columns.Add(Name)
      Columns.Add(Monitor)
      Columns.Add(Download)
      Columns.Add(QuickKey)
      Columns.Add(NumberTag)
      Columns.Add(LocationControl)
      Columns.Add(fileName)
      Columns.Add(FileSize)
   End Sub

   Private Sub DGV_ScanSelection_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Me.CellMouseUp
      If e.Button = MouseButtons.Right Then
         ContextMenuStrip1.Show(System.Windows.Forms.Cursor.Position)
      End If
   End Sub

   Private Sub ToolStripMenuItemMonitorAllOn_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemMonitorAllOn.Click
      For Each row As DataGridViewRow In Rows
         row.Cells(1).Value = True
      Next
   End Sub

   Private Sub ToolStripMenuItemMonitorAllOff_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemMonitorAllOff.Click
      For Each row As DataGridViewRow In Rows
         row.Cells(1).Value = False
      Next
   End Sub

   Private Sub InitializeContextMenuStrip1()
      ContextMenuStrip1 = New DMContextMenuStrip
      ToolStripMenuItemMonitorAllOn = New ToolStripMenuItem
      ToolStripMenuItemMonitorAllOff = New ToolStripMenuItem
      '
      'ContextMenuStrip1
      '
      Me.ContextMenuStrip1.Items.AddRange(New ToolStripItem() {ToolStripMenuItemMonitorAllOn,
                                                               ToolStripMenuItemMonitorAllOff})
      Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
      Me.ContextMenuStrip1.Size = New Size(166, 92)
      '
      'ToolStripMenuItemMonitorAllOn
      '
      Me.ToolStripMenuItemMonitorAllOn.Name = "ToolStripMenuItemMonitorAllOn"
      Me.ToolStripMenuItemMonitorAllOn.Size = New Size(165, 22)
      Me.ToolStripMenuItemMonitorAllOn.Text = "Monitor All On"
      '
      'ToolStripMenuItemMonitorAllOff
      '
      Me.ToolStripMenuItemMonitorAllOff.Name = "ToolStripMenuItemMonitorAllOff"
      Me.ToolStripMenuItemMonitorAllOff.Size = New Size(165, 22)
      Me.ToolStripMenuItemMonitorAllOff.Text = "Monitor All Off"
   End Sub

End Class
