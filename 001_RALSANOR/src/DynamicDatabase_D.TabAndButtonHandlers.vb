' Event handlers and setup for a radio-database form's tab pages and buttons. Right-clicking a
' channel grid row opens a grid menu, and tab changes switch that menu's items on or off. Every
' tab change records the tab's name in Main.LastTabSelected_D. Other handlers add and remove
' lockout and IFX frequencies, rename bank tabs when a scan-bank name is edited, and check or
' uncheck grid rows in bulk. SetupChannelTable builds DtConvFreqs with columns chosen by
' Main._RadioType and fills it with one empty row per channel, with Disable_RowChangedFlag raised
' while it does so. Option Compare Text makes every "=" string comparison in this file
' case-insensitive.
Option Compare Text

Partial Public Class DynamicDatabase_D : Inherits BaseForm
    ''' <summary>
    ''' Public so other code can read it; within this file it is True only while SetupChannelTable
    ''' adds its blank channel rows.
    ''' </summary>
    Public Disable_RowChangedFlag As Boolean
    Friend WithEvents CopyPasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetClipboardMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As DMTabControl
    Friend WithEvents TabPageBank1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBank10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSettings As System.Windows.Forms.TabPage
    Friend WithEvents TabControlSettings As DMTabControl
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label902 As DMLabel
    Public WithEvents DataGridViewCustomBands As MyDataGridView_D
    Public WithEvents DataGridViewLockout As MyDataGridView_D
    Friend WithEvents TextBox904 As MyTextBox_D
    Friend WithEvents TextBox1204 As MyTextBox_D
    Public WithEvents DataGridViewIFX As MyDataGridView_D
    Public WithEvents Label1202 As DMLabel
    Public WithEvents DataGridViewServiceList As MyDataGridView_D
    Friend WithEvents TabControlChannels As DMTabControl
    Friend WithEvents TabPageScanBanks As System.Windows.Forms.TabPage
    Public WithEvents DataGridViewScanBanks As MyDataGridView_D
    Public WithEvents DataGridViewSearchBanks As MyDataGridView_D
    Public WithEvents CheckBox220 As DMCheckBox
    Public WithEvents CheckBox219 As DMCheckBox
    Public WithEvents CheckBox218 As DMCheckBox
    Public WithEvents CheckBox217 As DMCheckBox
    Public WithEvents CheckBox216 As DMCheckBox
    Public WithEvents CheckBox221 As DMCheckBox
    Friend WithEvents MoveSelectedRowsDownMenuItem As ToolStripMenuItem
    Friend WithEvents MoveSelectedRowsUpMenuItem As ToolStripMenuItem

#Region "CopyPaste"
    ''' <summary>
    ''' One handler serves all eleven channel grids; sender is the grid that was clicked.
    ''' </summary>
    Private Sub MyDataGridView_D_TP1_MouseDown(sender As Object, e As MouseEventArgs) Handles _
    MyDataGridView_D_TP1.MouseDown, MyDataGridView_D_TP2.MouseDown, MyDataGridView_D_TP3.MouseDown,
    MyDataGridView_D_TP4.MouseDown, MyDataGridView_D_TP5.MouseDown, MyDataGridView_D_TP6.MouseDown,
    MyDataGridView_D_TP7.MouseDown, MyDataGridView_D_TP8.MouseDown, MyDataGridView_D_TP9.MouseDown,
    MyDataGridView_D_TP10.MouseDown, MyDataGridView_D_TP11.MouseDown
        Dim SelectRow As MyDataGridView_D = sender
        Dim SB As New System.Text.StringBuilder

        Try
            With SelectRow
                Dim HitTestInfo = .HitTest(e.X, e.Y)
                ' A click on a header or on the empty area below the rows gives RowIndex -1 and is
                ' ignored, so the menu never opens there.
                If HitTestInfo.RowIndex = -1 Then Exit Sub
                ' A right click opens the grid menu, whose items work on this grid and column.
                If e.Button = MouseButtons.Right Then
                    ' The menu keeps the grid in its own Tag and the clicked column index in the
                    ' separator's Tag, because the same menu is shared by all eleven grids.
                    ContextMenuStrip2.Tag = SelectRow
                    ToolStripSeparator13.Tag = HitTestInfo.ColumnIndex
                    ContextMenuStrip2.Show(SelectRow, e.Location)
                End If
                ' Joins the clicked row's cell values with commas; a cell whose Value is Nothing
                ' throws here, and the empty Catch ends the handler quietly after the menu has
                ' already been shown.
                For Each cell As DataGridViewCell In .Rows(HitTestInfo.RowIndex).Cells
                    SB.Append(cell.Value.ToString & ",")
                Next
                ' Drops the trailing comma, e.g. cells "1" and "Fire" give "1,Fire," then
                ' "1,Fire"; a row with no cells would make the length negative, which throws and
                ' is swallowed by the Catch.
                SB.Length -= 1
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The Settings and Scan Banks pages turn the five grid menu items off, and every other page
    ''' turns them back on; ReSize1 runs only for those two pages.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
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
        ' Remembers the outer tab by name; the two inner tab controls write to the same field, so
        ' it holds whichever tab changed last.
        If TabControl1.SelectedTab.Name IsNot Nothing Then Main.LastTabSelected_D = TabControl1.SelectedTab.Name
    End Sub
#End Region

    Private Sub TabControlChannels_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlChannels.SelectedIndexChanged
        ' Guards against a tab control with no selected page before the name is read.
        If TabControlChannels.SelectedTab IsNot Nothing AndAlso TabControlChannels.SelectedTab.Name IsNot Nothing Then
            Main.LastTabSelected_D = TabControlChannels.SelectedTab.Name
        End If
    End Sub
    Private Sub TabControlSettings_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlSettings.SelectedIndexChanged
        ' ReSize1 runs only while the outer control shows Settings or Scan Banks, matching
        ' TabControl1_SelectedIndexChanged.
        If TabControl1.SelectedTab Is TabPageSettings OrElse TabControl1.SelectedTab Is TabPageScanBanks Then
            ReSize1()
        End If
        If TabControlSettings.SelectedTab IsNot Nothing AndAlso TabControlSettings.SelectedTab.Name IsNot Nothing Then Main.LastTabSelected_D = TabControlSettings.SelectedTab.Name
    End Sub

    Private Sub Button905_Click(sender As Object, e As EventArgs) Handles Button905.Click
        ' Add Lockout Frequency
        TextBox904.Text = TextBox904.Text.Trim
        ' Non-numeric input is dropped silently, with no message and the text left in place.
        If Not IsNumericStr(TextBox904.Text) Then Exit Sub
        ' The value is checked in the same four-decimal form it will be stored in; Val reads only
        ' the leading number, e.g. "162.55" becomes "162.5500".
        If Not General.ValidateFrequency(Format(Val(TextBox904.Text), "0.0000")) Then
            Message(Me, TextBox904.Text & " " & MessageFrequencyRange(), False)
            TextBox904.Focus()
            Exit Sub
        End If

        ' Storing the normalized text means "162.55" and "162.5500" count as the same frequency in
        ' the duplicate check below.
        Dim F As String = Format(Val(TextBox904.Text), "0.0000")
        Dim Duplicate As Boolean
        For Each row As DataGridViewRow In DataGridViewLockout.Rows
            ' Compares against each row's stored text, so rows held in any other format are not
            ' seen as duplicates.
            If row.Cells("Frequency").Value.ToString = F Then
                Duplicate = True
                Exit For
            End If
        Next
        If Duplicate Then
            Message(Me, F & ControlChars.Cr & ControlChars.Cr & "Frequency already added", False)
            Exit Sub
        End If

        ' The new row gets F in its first cell, which the check above reads by the column name
        ' "Frequency".
        DataGridViewLockout.Rows.Add(F)
        DataGridViewLockout.ClearSelection()
        Label902.Text = "Count: " & DataGridViewLockout.Rows.Count
        ' The box is cleared only after a successful add; on a rejected value the text stays for
        ' correction.
        TextBox904.Text = String.Empty
    End Sub
    Private Sub Button907_Click(sender As Object, e As EventArgs) Handles Button907.Click
        ' Remove Lockout Freq
        For Each row As DataGridViewRow In DataGridViewLockout.SelectedRows
            DataGridViewLockout.Rows.Remove(row)
        Next
        DataGridViewLockout.ClearSelection()
        Label902.Text = "Count: " & DataGridViewLockout.Rows.Count
    End Sub
    Private Sub Button908_Click(sender As Object, e As EventArgs) Handles Button908.Click
        ' Remove All Lockout Freqs
        DataGridViewLockout.Rows.Clear()
        Label902.Text = "Count: " & DataGridViewLockout.Rows.Count
    End Sub

    ''' <summary>
    ''' Hands the custom band grid back to ResetDefaultBandGrid, which sets its defaults.
    ''' </summary>
    Private Sub Button1001_Click(sender As Object, e As EventArgs) Handles Button1001.Click
        ' Set All Custom Band Defaults
        ResetDefaultBandGrid()
    End Sub

    ''' <summary>
    ''' Same steps as Button905_Click, applied to TextBox1204, DataGridViewIFX and Label1202, so a
    ''' change to one should be matched in the other.
    ''' </summary>
    Private Sub Button1205_Click(sender As Object, e As EventArgs) Handles Button1205.Click
        ' Add IFX Freq
        TextBox1204.Text = TextBox1204.Text.Trim
        If Not IsNumericStr(TextBox1204.Text) Then Exit Sub
        If Not General.ValidateFrequency(Format(Val(TextBox1204.Text), "0.0000")) Then
            Message(Me, TextBox1204.Text & " " & MessageFrequencyRange(), False)
            TextBox1204.Focus()
            Exit Sub
        End If

        Dim F As String = Format(Val(TextBox1204.Text), "0.0000")
        Dim Duplicate As Boolean
        For Each row As DataGridViewRow In DataGridViewIFX.Rows
            If row.Cells("Frequency").Value.ToString = F Then
                Duplicate = True
                Exit For
            End If
        Next
        If Duplicate Then
            Message(Me, F & ControlChars.Cr & ControlChars.Cr & "Frequency already added", False)
            Exit Sub
        End If

        DataGridViewIFX.Rows.Add(F)
        DataGridViewIFX.ClearSelection()
        Label1202.Text = "Count: " & DataGridViewIFX.Rows.Count
        TextBox1204.Text = String.Empty
    End Sub
    Private Sub Button1207_Click(sender As Object, e As EventArgs) Handles Button1207.Click
        ' Remove IFX Freq
        For Each row As DataGridViewRow In DataGridViewIFX.SelectedRows
            DataGridViewIFX.Rows.Remove(row)
        Next
        DataGridViewIFX.ClearSelection()
        Label1202.Text = "Count: " & DataGridViewIFX.Rows.Count
    End Sub
    Private Sub Button1208_Click(sender As Object, e As EventArgs) Handles Button1208.Click
        ' Remove All IFX Freqs
        DataGridViewIFX.Rows.Clear()
        Label1202.Text = "Count: " & DataGridViewIFX.Rows.Count
    End Sub

#Region "Scan Banks Grid"
    Private Sub DataGridViewScanBanks_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewScanBanks.CellValueChanged
        ' Catch For Name Column Edits And Update Bank Tabs
        Select Case Main._RadioType
            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
            Case Else : Exit Sub
        End Select

        Dim Tab As TabPage
        ' Column 1 holds the bank name; edits in any other column leave the tab captions alone.
        If e.ColumnIndex = 1 Then
            ' Rows 0 to 9 map to TabPageBank1 to TabPageBank10; any other row index leaves Tab as
            ' Nothing, so nothing is renamed.
            Select Case e.RowIndex
                Case 0 : Tab = TabPageBank1
                Case 1 : Tab = TabPageBank2
                Case 2 : Tab = TabPageBank3
                Case 3 : Tab = TabPageBank4
                Case 4 : Tab = TabPageBank5
                Case 5 : Tab = TabPageBank6
                Case 6 : Tab = TabPageBank7
                Case 7 : Tab = TabPageBank8
                Case 8 : Tab = TabPageBank9
                Case 9 : Tab = TabPageBank10
            End Select

            If Tab IsNot Nothing Then
                ' Both the Nothing check and the trim matter: a missing or all-blank name falls
                ' back to the default caption.
                If DataGridViewScanBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Value IsNot Nothing AndAlso
            DataGridViewScanBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim <> String.Empty Then
                    ' E.g. row 2 with the name " Fire " gives the caption "3: Fire".
                    Tab.Text = (e.RowIndex + 1).ToString & ": " &
                    DataGridViewScanBanks.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim
                Else
                    ' E.g. row 2 with a blank name gives "3: Bank 3".
                    Tab.Text = (e.RowIndex + 1).ToString & ": Bank " & (e.RowIndex + 1).ToString
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Buttons 1 to 8 work in pairs: the odd one checks and the even one unchecks the rows of one
    ''' grid (scan banks, search banks, service list, custom bands) through CheckBoxes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CheckBoxes(True, DataGridViewScanBanks)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        CheckBoxes(False, DataGridViewScanBanks)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        CheckBoxes(True, DataGridViewSearchBanks)
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        CheckBoxes(False, DataGridViewSearchBanks)
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        CheckBoxes(True, DataGridViewServiceList)
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        CheckBoxes(False, DataGridViewServiceList)
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        CheckBoxes(True, DataGridViewCustomBands)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        CheckBoxes(False, DataGridViewCustomBands)
    End Sub
    Private Sub Button220_Click(sender As Object, e As EventArgs) Handles Button220.Click
        ' Sets all six check boxes 216 to 221; Button221 clears the same six.
        CheckBox216.Checked = True : CheckBox217.Checked = True : CheckBox218.Checked = True
        CheckBox219.Checked = True : CheckBox220.Checked = True : CheckBox221.Checked = True
    End Sub
    Private Sub Button221_Click(sender As Object, e As EventArgs) Handles Button221.Click
        CheckBox216.Checked = False : CheckBox217.Checked = False : CheckBox218.Checked = False
        CheckBox219.Checked = False : CheckBox220.Checked = False : CheckBox221.Checked = False
    End Sub

#Region "Channel Frequencies Grids"
    ''' <summary>
    ''' Replaces DtConvFreqs with a new empty table whose columns depend on the radio model: 10 for
    ''' the 125AT family and 21 for the DN family. Any other model leaves the old table in place
    ''' before the rows are added.
    ''' </summary>
    Private Sub SetupChannelTable()
        Select Case Main._RadioType
            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                ' Create Channel Table
                Dim IndexField As New DataColumn("INDEX", GetType(System.String))
                Dim NameField As New DataColumn("NAME", GetType(System.String))
                Dim Field3 As New DataColumn("FRQ", GetType(System.String))
                Dim Field4 As New DataColumn("MOD", GetType(System.String))
                Dim Field5 As New DataColumn("CTCSS_DCS", GetType(System.String))
                Dim Field6 As New DataColumn("DLY", GetType(System.String))
                ' LOUT, PRI and RECORD are Boolean columns; every other column in this schema is
                ' text.
                Dim Field7 As New DataColumn("LOUT", GetType(System.Boolean))
                Dim Field8 As New DataColumn("PRI", GetType(System.Boolean))
                Dim Field9 As New DataColumn("RECORD", GetType(System.Boolean))
                Dim Field10 As New DataColumn("NOTE", GetType(System.String))

                DtConvFreqs = New DataTable("ConventionalFreqs")
                DtConvFreqs.Columns.Add(IndexField)
                DtConvFreqs.Columns.Add(NameField)
                DtConvFreqs.Columns.Add(Field3)
                DtConvFreqs.Columns.Add(Field4)
                DtConvFreqs.Columns.Add(Field5)
                DtConvFreqs.Columns.Add(Field6)
                DtConvFreqs.Columns.Add(Field7)
                DtConvFreqs.Columns.Add(Field8)
                DtConvFreqs.Columns.Add(Field9)
                DtConvFreqs.Columns.Add(Field10)

            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                ' Create Channel Table
                Dim IndexField As New DataColumn("INDEX", GetType(System.String))
                Dim NameField As New DataColumn("NAME", GetType(System.String))
                Dim Field3 As New DataColumn("FRQ", GetType(System.String))
                Dim Field4 As New DataColumn("MOD", GetType(System.String))
                ' Column order follows the Add calls below, not the Field numbers, so DLY comes
                ' right after MOD and NOTE comes last.
                Dim Field05 As New DataColumn("DLY", GetType(System.String))
                Dim Field11 As New DataColumn("AUDIO_TYPE", GetType(System.String))
                Dim Field5 As New DataColumn("CTCSS_DCS", GetType(System.String))
                ' TLOCK, LOUT, PRI, ATT and RECORD are the Boolean columns in this schema.
                Dim Field6 As New DataColumn("TLOCK", GetType(System.Boolean))
                Dim Field12 As New DataColumn("D_CODE", GetType(System.String))
                Dim Field7 As New DataColumn("LOUT", GetType(System.Boolean))
                Dim Field8 As New DataColumn("PRI", GetType(System.Boolean))
                Dim Field10 As New DataColumn("ATT", GetType(System.Boolean))
                Dim Field9 As New DataColumn("RECORD", GetType(System.Boolean))
                Dim Field13 As New DataColumn("ALT", GetType(System.String))
                Dim Field14 As New DataColumn("ALTL", GetType(System.String))
                Dim Field15 As New DataColumn("ALT_COLOR", GetType(System.String))
                Dim Field16 As New DataColumn("ALT_PATTERN", GetType(System.String))
                Dim Field17 As New DataColumn("D_WAITING", GetType(System.String))
                Dim Field18 As New DataColumn("VOL_OFFSET", GetType(System.String))
                Dim Field19 As New DataColumn("DMR_SLOT", GetType(System.String))
                Dim Field20 As New DataColumn("NOTE", GetType(System.String))

                DtConvFreqs = New DataTable("ConventionalFreqs")
                DtConvFreqs.Columns.Add(IndexField)
                DtConvFreqs.Columns.Add(NameField)
                DtConvFreqs.Columns.Add(Field3)
                DtConvFreqs.Columns.Add(Field4)
                DtConvFreqs.Columns.Add(Field05)
                DtConvFreqs.Columns.Add(Field11)
                DtConvFreqs.Columns.Add(Field5)
                DtConvFreqs.Columns.Add(Field6)
                DtConvFreqs.Columns.Add(Field12)
                DtConvFreqs.Columns.Add(Field7)
                DtConvFreqs.Columns.Add(Field8)
                DtConvFreqs.Columns.Add(Field10)
                DtConvFreqs.Columns.Add(Field9)
                DtConvFreqs.Columns.Add(Field13)
                DtConvFreqs.Columns.Add(Field14)
                DtConvFreqs.Columns.Add(Field15)
                DtConvFreqs.Columns.Add(Field16)
                DtConvFreqs.Columns.Add(Field17)
                DtConvFreqs.Columns.Add(Field18)
                DtConvFreqs.Columns.Add(Field19)
                DtConvFreqs.Columns.Add(Field20)

        End Select

        ' Raised for the whole fill. There is no Try, so if adding a row throws, the flag stays
        ' True.
        Disable_RowChangedFlag = True
        ' Adds one row per channel, numbered 1 to Main.MaxChannels, with every other column left
        ' as DBNull; a MaxChannels below 1 adds no rows.
        For i As Integer = 1 To Main.MaxChannels
            Dim NewRow As DataRow = DtConvFreqs.NewRow
            ' INDEX is a text column, so the number is stored as text, e.g. 5 becomes "5".
            NewRow.Item("INDEX") = i
            DtConvFreqs.Rows.Add(NewRow)
        Next
        Disable_RowChangedFlag = False
    End Sub
#End Region

End Class
