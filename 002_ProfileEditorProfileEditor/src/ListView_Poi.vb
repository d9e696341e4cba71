' Keeps up to 32 named locations (name, latitude, longitude, range) in a list view and mirrors
' them as "InterestingLocation" lines in the shared profile line list Main.PfList. Append stores
' the main form's current latitude, longitude and range under a name chosen in FrmPoiName. Recall
' copies one selected row back to those main-form controls, and Remove deletes the selected rows.
' Append (when under the cap) and Remove both finish with UpdateList, which rebuilds every
' InterestingLocation line and marks the profile modified when the list's hash changes.
Imports System.Windows.Forms

Public Class ListView_Poi
    Inherits DMListView

    Public Params As Paramaters_ListView
    Dim CB_Format As DMComboBox, TB_Lat As DMTextBox, TB_Lng As DMTextBox, CB_Range As DMComboBox

    Sub New()
        Me.InitializeContextMenuStrip1()
    End Sub

    Private Sub InitializeContextMenuStrip1()
        Me.ContextMenuStrip1 = New DMContextMenuStrip()
        Me.ToolStripMenuItemRecall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemRecall, Me.ToolStripMenuItemRemove})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(166, 92)
        '
        'ToolStripMenuItemRecall
        '
        Me.ToolStripMenuItemRecall.Name = "ToolStripMenuItemRecall"
        Me.ToolStripMenuItemRecall.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItemRecall.Text = "Recall"
        '
        'ToolStripMenuItemRemove
        '
        Me.ToolStripMenuItemRemove.Name = "ToolStripMenuItemRemove"
        Me.ToolStripMenuItemRemove.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItemRemove.Text = "Remove"
    End Sub

    ''' <summary>
    ''' The menu opens on any right click, even over empty space; Recall and Remove then act on
    ''' whatever rows are selected.
    ''' </summary>
    Private Sub ListView_Poi_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.ContextMenuStrip1.Show(Cursor.Position)
        End If
    End Sub

    Private Sub ToolStripMenuItemRecall_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemRecall.Click
        Me.Recall()
    End Sub

    Private Sub ToolStripMenuItemMonitorAllOff_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemRemove.Click
        Me.Remove()
    End Sub

    Public Sub Append()
        ' At the cap, only the message is shown and UpdateList is not run.
        If Me.Items.Count >= 32 Then
            General.Message(Me, "Maximum locations are 32")
        Else
            ' Each existing row goes to the dialog as four strings: name, latitude, longitude,
            ' range.
            Dim lvContent As New List(Of String())
            For Each item As ListViewItem In Me.Items
                lvContent.Add(New String() {item.SubItems(0).Text, item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(3).Text})
            Next
            Dim fName As New FrmPoiName(lvContent)
            Dim result As DialogResult = fName.ShowDialog
            If result = Windows.Forms.DialogResult.OK Then
                ' The new row copies the main-form text as displayed, in whatever coordinate
                ' format it is showing.
                Dim lvItem As New ListViewItem(fName.FileNameTextBox.Text)
                lvItem.SubItems.Add(Main.fMain.CurrentLatitude_TextBox.Text)
                lvItem.SubItems.Add(Main.fMain.CurrentLongitude_TextBox.Text)
                lvItem.SubItems.Add(Main.fMain.CurrentRange_ComboBox.Text)
                Me.Items.Add(lvItem)
            End If
            ' This also runs when the dialog is cancelled; the lines are rebuilt unchanged, so the
            ' hash check normally finds no change.
            Me.UpdateList()
        End If
    End Sub
    Public Sub Remove()
        ' Walking backwards keeps the indices of rows not yet visited valid after each RemoveAt.
        For i As Integer = Me.Items.Count - 1 To 0 Step -1
            If Me.Items.Item(i).Selected Then
                Me.Items.RemoveAt(i)
            End If
        Next
        Me.UpdateList()
    End Sub

    Public Sub Recall()
        ' With zero or several rows selected, nothing is copied.
        If Me.SelectedItems.Count <> 1 Then Exit Sub
        Dim poi As ListViewItem = Me.SelectedItems.Item(0)
        Main.fMain.CurrentLatitude_TextBox.Text = poi.SubItems(1).Text
        Main.fMain.CurrentLongitude_TextBox.Text = poi.SubItems(2).Text
        Main.fMain.CurrentRange_ComboBox.Text = poi.SubItems(3).Text

        Main.fMain.CurrentLatitude_TextBox.UpdateTextList(False)
        Main.fMain.CurrentLongitude_TextBox.UpdateTextList(False)
        Main.fMain.CurrentRange_ComboBox.UpdateTextList()
    End Sub

    Public Sub Init(Parameters As Paramaters_ListView, CB_Format As ComboBox_PF, TB_Lat As TextBoxLocation_PF, TB_Lng As TextBoxLocation_PF, CB_Range As ComboBox_PF)
        Me.Params = Parameters
        Me.CB_Format = CB_Format
        Me.TB_Lat = TB_Lat
        Me.TB_Lng = TB_Lng
        Me.CB_Range = CB_Range
            Me.Clear()
            Me.View = System.Windows.Forms.View.Details
            Me.LabelEdit = True
            Me.AllowColumnReorder = True
            Me.CheckBoxes = False
            Me.FullRowSelect = True
            Me.GridLines = False

            Me.BeginUpdate()
            ' Each Params.Columns entry is {header, width}; CInt throws if the width text is not
            ' numeric.
            For Each column As String() In Params.Columns
                Me.Columns.Add(column(0), CInt(column(1)))
            Next
            Me.EndUpdate()
    End Sub

    Public WriteOnly Property SetControl As String()
        Set(value As String())
            ' value(0) is skipped; value(1) to value(4) become name, latitude, longitude and
            ' range, so at least five elements are needed.
            Dim lvItem As New ListViewItem(value(1))
            lvItem.SubItems.Add(value(2))
            lvItem.SubItems.Add(value(3))
            lvItem.SubItems.Add(value(4))
            Me.Items.Add(lvItem)
        End Set
    End Property

    ''' <summary>
    ''' Only the latitude and longitude columns are converted; name and range stay as they are.
    ''' </summary>
    Public Sub UpdateText()
        For Each item As ListViewItem In Me.Items
            item.SubItems(1).Text = GpsDms.ConvertToDegOrToDms(item.SubItems(1).Text)
            item.SubItems(2).Text = GpsDms.ConvertToDegOrToDms(item.SubItems(2).Text)
        Next
    End Sub

    Public Sub UpdateList()
        ' This hash, taken before any edit, is compared at the end to decide whether the profile
        ' changed.
        Dim iHashCode As Long = General.GetHashCodeList(Main.PfList)

        Dim rawList As New List(Of String)
        For Each poi As ListViewItem In Me.Items
            ' Profile lines always hold decimal degrees, whatever format the row displays, e.g.
            ' "InterestingLocation<TAB>name<TAB>decLat<TAB>decLong<TAB>range".
            Dim decLat As String = GpsDms.ToDecimalDegree(poi.SubItems(1).Text)
            Dim decLong As String = GpsDms.ToDecimalDegree(poi.SubItems(2).Text)
            rawList.Add("InterestingLocation" & vbTab & poi.SubItems(0).Text & vbTab & decLat & vbTab & decLong & vbTab & poi.SubItems(3).Text)
        Next

        ' Every old InterestingLocation line is removed first, so rows deleted from the view
        ' disappear from the profile.
        For i As Integer = Main.PfList.Count - 1 To 0 Step -1
            If Main.PfList(i).StartsWith("InterestingLocation") Then
                Main.PfList.RemoveAt(i)
            End If
        Next

        ' With no rows, the profile changes only if old location lines were just removed.
        If rawList.Count < 1 Then
            If iHashCode <> General.GetHashCodeList(Main.PfList) Then
                Main.ProfileModified = True
                Main.fMain.UpdateCaption()
            End If
            Exit Sub
        End If

        ' The rebuilt lines go directly before the first ServiceType line; with ServiceType at
        ' index 5 and three rows, they fill 5 to 7 and ServiceType moves to 8.
        Dim iInsertIndex As Integer = -1
        For i As Integer = 0 To Main.PfList.Count - 1
            If Main.PfList(i).StartsWith("ServiceType") Then
                iInsertIndex = i
                Exit For
            End If
        Next

        ' If ServiceType is missing (-1) or at index 0 or 1, the location lines are not reinserted
        ' and drop out of PfList.
        If iInsertIndex > 1 Then
            Main.PfList.InsertRange(iInsertIndex, rawList)
        End If

        If iHashCode <> General.GetHashCodeList(Main.PfList) Then
            Main.ProfileModified = True
            Main.fMain.UpdateCaption()
        End If
    End Sub


End Class
