Option Compare Text

Imports System.IO
Imports System.Text

Partial Public Class DynamicDatabase_D

    ''' <summary>The bank grids in bank order; the eleventh is the scratch pad.</summary>
    Private Function BankGrids() As MyDataGridView_D()
        Return {MyDataGridView_D_TP1, MyDataGridView_D_TP2, MyDataGridView_D_TP3, MyDataGridView_D_TP4, MyDataGridView_D_TP5,
                MyDataGridView_D_TP6, MyDataGridView_D_TP7, MyDataGridView_D_TP8, MyDataGridView_D_TP9, MyDataGridView_D_TP10,
                MyDataGridView_D_TP11}
    End Function

    ''' <summary>
    ''' Builds the channel table with a view of ChannelsPerBank rows for each bank grid, the tone
    ''' codes of the scanner (code 0 shown as the grid's "Off"), and the settings defaults, then
    ''' opens the last database or a new one.
    ''' </summary>
    Private Sub DynamicDatabase_D_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)
        ChannelsPerBank = Main.MaxChannels \ 11
        AnalogCodes = New List(Of String())
        For Each Code As Integer In {0}.Concat(Enumerable.Range(64, 50)).Concat({127}).Concat(Enumerable.Range(128, 104)).Concat({240})
            AnalogCodes.Add({CStr(Code), If(Code = 0, "Off", General.ImportValidationToneConversion_B(CStr(Code)))})
        Next
        DigitalCodes = New List(Of String())
        ' The band plan is kept by its position, as BPL numbers it.
        If ComboBox120.Items.Count = 0 Then ComboBox120.Items.AddRange({"USA", "Canada"})
        FillSettingsLists()
        SetMRUMenu_D()
        SetupServiceList()
        SetupSettingsGrids()
        SetupChannelTable()
        Dim Grids As MyDataGridView_D() = BankGrids()
        For i As Integer = 0 To Grids.Length - 1
            Grids(i).DataSource = New DataView(DtConvFreqs) With {.RowFilter = "INDEX > " & i * ChannelsPerBank & " AND INDEX < " & (i + 1) * ChannelsPerBank + 1}
        Next
        If Main.DBFile_D <> String.Empty AndAlso File.Exists(Main.DBFile_D) Then
            OpenDBFile(Main.DBFile_D)
        Else
            NewDBFile()
        End If
        MeFinishedLoading = True
    End Sub

    ''' <summary>
    ''' Gives each settings grid the columns that the settings code reads by name and its fixed
    ''' rows, numbered in Index from 1: check box columns for the on/off fields.
    ''' </summary>
    Private Sub SetupSettingsGrids()
        SetupGrid(DataGridViewScanBanks, 10, "BankName", "Status", "P25Phase2", "Sysid", "WACN")
        SetupGrid(DataGridViewSearchBanks, 10, "SearchName", "LowerFrequency", "UpperFrequency", "Modulation", "Step", "Delay", "Att", "Record", "D_WAITING", "Status")
        ' The BCD160DN family keeps 14 service lists of ten services each (SLS 1 to 14); the others one row a service.
        Dim DN As Boolean = {Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN}.Contains(Main._RadioType)
        SetupGrid(DataGridViewServiceList, If(DN, 14, ServiceList.Count), "Name", "Status", "Record", "Bank1", "Bank2", "Bank3", "Bank4", "Bank5", "Bank6", "Bank7", "Bank8", "Bank9", "Bank10")
        For i As Integer = 0 To ServiceList.Count - 1
            If Not DN Then DataGridViewServiceList.Rows(i).Cells("Name").Value = ServiceList(i)
        Next
        SetupGrid(DataGridViewCustomBands, 10, "LowerFrequency", "UpperFrequency", "Status")
        SetupGrid(DataGridViewSearchKeys, 10, "SearchRange")
        SetupGrid(DataGridViewServiceSearch, ServiceList.Count, "Delay", "Att", "Record", "D_WAITING")
        SetupGrid(DataGridViewFIPS, 5, "SAMEGroupName", "FIPS1", "FIPS2", "FIPS3", "FIPS4", "FIPS5", "FIPS6", "FIPS7", "FIPS8")
        SetupGrid(DataGridViewFTO, 10, "ToneOutName", "Frequency", "Modulation", "ToneAFrequency", "ToneBFrequency", "Delay", "Att", "ALT", "ALT_COLOR", "Record")
        SetupGrid(DataGridViewBandDefaults, 0, "Step", "Modulation")
        SetupGrid(DataGridViewLockout, 0, "Frequency")
        SetupGrid(DataGridViewIFX, 0, "Frequency")
    End Sub

    Private Shared Sub SetupGrid(Grid As DataGridView, Rows As Integer, ParamArray Columns() As String)
        Dim CheckBoxColumns As String() = {"Status", "P25Phase2", "Att", "Record"}
        Grid.Columns.Clear()
        If Rows > 0 Then Grid.Columns.Add("Index", "No.")
        For Each Name As String In Columns
            Dim Column As DataGridViewColumn = If(CheckBoxColumns.Contains(Name), New DataGridViewCheckBoxColumn, CType(New DataGridViewTextBoxColumn, DataGridViewColumn))
            Column.Name = Name
            Column.HeaderText = Name
            Grid.Columns.Add(Column)
        Next
        For i As Integer = 1 To Rows
            Grid.Rows(Grid.Rows.Add()).Cells("Index").Value = i
        Next
    End Sub

    Private Sub DynamicDatabase_D_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FinishEdits()
        If DBHashCode <> GetDB.ToString.GetHashCode AndAlso Main.AreYouSurePrompt AndAlso
           MessageBox.Show(Me, "The database has changed. Close without saving?", Text, MessageBoxButtons.YesNo) = DialogResult.No Then
            e.Cancel = True
            Return
        End If
        MeClosing = True
        Main.DBOpen = False
        If Main.fMain IsNot Nothing Then
            Main.fMain.FavoritesEditorToolStripMenuItem.Checked = False
            Main.fMain.StatusBarDatabase()
        End If
    End Sub

    ''' <summary>Empties every channel and sets the settings to the scanner's defaults.</summary>
    Public Sub NewDBFile()
        ClearRows(Enumerable.Range(0, DtConvFreqs.Rows.Count))
        DefaultSettings()
        DataGridViewLockout.Rows.Clear()
        NewDBFlag = True
        Main.DBFile_D = String.Empty
        Main.DBOpen = True
        DBHashCode = GetDB.ToString.GetHashCode
        UpdateCaption(True)
        If Main.fMain IsNot Nothing Then Main.fMain.StatusBarDatabase()
    End Sub

    ''' <summary>
    ''' Reads a file as GetDB writes it: the CIN lines of the channels, then after "[SETTINGS]"
    ''' the settings lines.
    ''' </summary>
    Public Sub OpenDBFile(FileName As String)
        Dim Lines As String() = File.ReadAllLines(FileName)
        Dim SettingsAt As Integer = Array.IndexOf(Lines, "[SETTINGS]")
        If SettingsAt < 0 Then SettingsAt = Lines.Length
        ClearRows(Enumerable.Range(0, DtConvFreqs.Rows.Count))
        ProcessChannels(Lines.Take(SettingsAt).ToList, False)
        DefaultSettings()
        ProcessSettings(Lines.Skip(SettingsAt + 1).ToList)
        NewDBFlag = False
        Main.DBFile_D = FileName
        Main.DBOpen = True
        DBHashCode = GetDB.ToString.GetHashCode
        RefreshEdits()
        AddToMRU_D(FileName)
        If Main.fMain IsNot Nothing Then Main.fMain.StatusBarDatabase()
    End Sub

    Public Sub SaveDBFile(FileName As String)
        FinishEdits()
        Dim Contents As String = GetDB.ToString
        File.WriteAllText(FileName, Contents)
        NewDBFlag = False
        Main.DBFile_D = FileName
        DBHashCode = Contents.GetHashCode
        UpdateCaption(False)
        AddToMRU_D(FileName)
        If Main.fMain IsNot Nothing Then Main.fMain.StatusBarDatabase()
    End Sub

    Private Sub ClearRows(RowIndexes As IEnumerable(Of Integer))
        Disable_RowChangedFlag = True
        For Each RowIndex As Integer In RowIndexes
            For Each Column As DataColumn In DtConvFreqs.Columns
                If Column.ColumnName <> "INDEX" Then DtConvFreqs.Rows(RowIndex)(Column) = DBNull.Value
            Next
        Next
        Disable_RowChangedFlag = False
    End Sub

    Private Sub NewMenuItem_Click(sender As Object, e As EventArgs) Handles NewMenuItem.Click
        NewDBFile()
    End Sub

    Private Sub OpenMenuItem_Click(sender As Object, e As EventArgs) Handles OpenMenuItem.Click
        Using d As New OpenFileDialog With {.Filter = "Database (*.txt)|*.txt|All files (*.*)|*.*"}
            If d.ShowDialog(Me) = DialogResult.OK Then OpenDBFile(d.FileName)
        End Using
    End Sub

    Private Sub SaveMenuItem_Click(sender As Object, e As EventArgs) Handles SaveMenuItem.Click
        If NewDBFlag OrElse Main.DBFile_D = String.Empty Then
            SaveAsMenuItem_Click(sender, e)
        Else
            SaveDBFile(Main.DBFile_D)
        End If
    End Sub

    Private Sub SaveAsMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsMenuItem.Click
        Using d As New SaveFileDialog With {.Filter = "Database (*.txt)|*.txt|All files (*.*)|*.*", .FileName = Path.GetFileName(Main.DBFile_D)}
            If d.ShowDialog(Me) = DialogResult.OK Then SaveDBFile(d.FileName)
        End Using
    End Sub

    Private Sub ExitMenuItem_Click(sender As Object, e As EventArgs) Handles ExitMenuItem.Click
        Close()
    End Sub

    Private Sub DownloadMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadMenuItem.Click
        ShowDLUL(1)
    End Sub

    Private Sub UploadMenuItem_Click(sender As Object, e As EventArgs) Handles UploadMenuItem.Click
        ShowDLUL(2)
    End Sub

    ''' <summary>Opens the download (1) or upload (2) dialog that DownLoadUpload reads.</summary>
    Private Sub ShowDLUL(Type As Integer)
        FinishEdits()
        frmDLUL = New frmDLUL_D With {.Tag = Type}
        frmDLUL.ShowDialog(Me)
        frmDLUL.Dispose()
        frmDLUL = Nothing
    End Sub

    Private Sub DtConvFreqs_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles DtConvFreqs.RowChanged
        If Not Disable_RowChangedFlag AndAlso MeFinishedLoading Then UpdateCaption(False)
    End Sub

    Private Sub UploadSelectedRowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadSelectedRowsToolStripMenuItem.Click
        UploadDownloadSelectedRows("Upload")
    End Sub

    Private Sub DownloadSelectedRowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadSelectedRowsToolStripMenuItem.Click
        UploadDownloadSelectedRows("Download")
    End Sub

    ''' <summary>A grid menu item ends the cell's edit, then acts on the column's selected cells.</summary>
    Private Sub GridMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click, CopyToolStripMenuItem.Click, PasteToolStripMenuItem.Click,
        FillDownToolStripMenuItem.Click, FillSeriesToolStripMenuItem.Click, AbcDefToolStripMenuItem1.Click, ABCDEFToolStripMenuItem2.Click, abcdefToolStripMenuItem3.Click
        Dim Actions As New Dictionary(Of Object, String) From {{CutToolStripMenuItem, "Cut"}, {CopyToolStripMenuItem, "Copy"}, {PasteToolStripMenuItem, "Paste"},
            {FillDownToolStripMenuItem, "Fill Down"}, {FillSeriesToolStripMenuItem, "Fill Series"}, {AbcDefToolStripMenuItem1, "Proper Case"},
            {ABCDEFToolStripMenuItem2, "Upper Case"}, {abcdefToolStripMenuItem3, "Lower Case"}}
        FinishEdits()
        CommonContextMenuItem(Actions(sender))
    End Sub

    Private Sub SortAscendingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SortAscendingToolStripMenuItem.Click
        SortColumn(System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub SortDescendingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SortDescendingToolStripMenuItem.Click
        SortColumn(System.ComponentModel.ListSortDirection.Descending)
    End Sub

    ''' <summary>The table rows of the rows selected in the shown bank grid, in order.</summary>
    Private Function SelectedTableRows() As List(Of Integer)
        Dim DGV As DataGridView = GetDGV()
        Dim Rows As New List(Of Integer)
        If DGV Is Nothing OrElse DGV.DataSource Is Nothing Then Return Rows
        Dim Offset As Integer = Array.IndexOf(BankGrids(), DGV) * ChannelsPerBank
        For Each Row As DataGridViewRow In DGV.Rows
            If Row.Selected OrElse Row.Cells.Cast(Of DataGridViewCell).Any(Function(c) c.Selected) Then Rows.Add(Offset + Row.Index)
        Next
        Return Rows
    End Function

    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        FinishEdits()
        Dim Rows As List(Of Integer) = SelectedTableRows()
        If Rows.Count = 0 Then
            Common_PS_RF.Message(Me, "Select At Least One Row", False)
            Exit Sub
        End If
        ClearRows(Rows)
        UpdateCaption(False)
    End Sub

    Private Sub MoveSelectedRowsUpMenuItem_Click(sender As Object, e As EventArgs) Handles MoveSelectedRowsUpMenuItem.Click
        MoveSelectedRows(-1)
    End Sub

    Private Sub MoveSelectedRowsDownMenuItem_Click(sender As Object, e As EventArgs) Handles MoveSelectedRowsDownMenuItem.Click
        MoveSelectedRows(1)
    End Sub

    ''' <summary>
    ''' Moves the selected channels one row up (-1) or down (1) inside their bank, swapping with the
    ''' channel they pass; the selection follows them.
    ''' </summary>
    Public Sub MoveSelectedRows(Direction As Integer)
        FinishEdits()
        Dim Rows As List(Of Integer) = SelectedTableRows()
        If Rows.Count = 0 Then Exit Sub
        Dim First As Integer = (Rows(0) \ ChannelsPerBank) * ChannelsPerBank
        If Rows.Min + Direction < First OrElse Rows.Max + Direction > First + ChannelsPerBank - 1 Then Exit Sub
        If Direction > 0 Then Rows.Reverse()
        Disable_RowChangedFlag = True
        For Each RowIndex As Integer In Rows
            Dim A As DataRow = DtConvFreqs.Rows(RowIndex), B As DataRow = DtConvFreqs.Rows(RowIndex + Direction)
            For Each Column As DataColumn In DtConvFreqs.Columns
                If Column.ColumnName = "INDEX" Then Continue For
                Dim Value As Object = A(Column)
                A(Column) = B(Column)
                B(Column) = Value
            Next
        Next
        Disable_RowChangedFlag = False
        Dim DGV As DataGridView = GetDGV()
        DGV.ClearSelection()
        For Each RowIndex As Integer In Rows
            DGV.Rows(RowIndex + Direction - First).Selected = True
        Next
        UpdateCaption(False)
    End Sub

    Private Sub ImportRRMenuItem_Click(sender As Object, e As EventArgs) Handles ImportRRMenuItem.Click
        If Main.FrmImportRR1 Is Nothing OrElse Main.FrmImportRR1.IsDisposed Then Main.FrmImportRR1 = New FrmImportRR_A_B_C_D
        Main.FrmImportRR1.Show(Me)
        Main.FrmImportRR1.Activate()
    End Sub

    ''' <summary>Imports rows from the clipboard as channels from a starting channel (FrmImportClipboard_A_B_C_D).</summary>
    Private Sub GetClipboardMenuItem_Click(sender As Object, e As EventArgs) Handles GetClipboardMenuItem.Click
        FinishEdits()
        FrmImportClipboard1 = New FrmImportClipboard_A_B_C_D
        FrmImportClipboard1.ShowDialog(Me)
        FrmImportClipboard1.Dispose()
        FrmImportClipboard1 = Nothing
    End Sub

End Class
