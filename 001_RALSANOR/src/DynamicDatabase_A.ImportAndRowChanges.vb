' Imports rows into the channel grid and the trunk-list grid from clipboard lines, history-log
' records or an RR node list, with Import choosing the source and refreshing the grids afterwards.
' ImportXML fills an options dialog from remembered settings, shows it modally and saves the
' choices back. It then passes the dialog's comma-separated result to ImportXML1. The row-change
' handlers enable Button6 once through the shared Main.ButtonEnabled flag and keep the bank tab
' titles in step with the scan table. AcceptChanges commits the dataset and disables the button
' again. With Option Compare Text, the string Select Case and = / <> tests below ignore letter
' case, so a "sin" record or a "tabpage22" tab name still matches.
Option Compare Text

Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Data
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Security.Permissions

Partial Public Class DynamicDatabase_A
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each item is one comma-separated record, and its first field picks the handling.
    ''' ChannelCount and tcount start one below their starting rows and are raised before each
    ''' bounds check, so the first accepted record lands on the starting row. For example,
    ''' startingchannel 5 gives ChannelCount 4, and the first CIN record becomes row 5. A record
    ''' beyond the ending row or the grid's row count is skipped, but it still uses up a row number.
    ''' </summary>
    Private Sub ImportHistoryLog(ByVal arrlist As ArrayList, ByVal startingchannel As Integer, ByVal endingchannel As Integer, ByVal Bank As Integer, ByVal startingchanneltrunklist As Integer, ByVal endingchanneltrunklist As Integer)

        Dim ChannelCount As Integer = startingchannel - 1
        Dim tcount As Integer = startingchanneltrunklist - 1

        Dim entry(12) As String
        Dim tentry() As String
        Dim count As Integer
        Dim txt() As String = Nothing
        Dim stat As Integer

        Dim t As Integer

        For Each item As String In arrlist


            txt = item.Split(",")

            Select Case txt(0)

                Case "SIN"

                    ' stat is reset at every SIN record. It turns to 1 only when the second field
                    ' contains "SCAT", and then TIN records are ignored until the next SIN.
                    ' String.Contains compares ordinally, so this test is case-sensitive despite
                    ' Option Compare Text.
                    stat = 0

                    ' Banks 1 to 10 map to Main.TBS indexes 0 to 9, and higher banks skip this
                    ' step. The null-conditional call skips Updates while DynTBS_A is Nothing.
                    If Bank < 11 Then
                        Main.TBS(Bank - 1).TrunkType = txt(1)
                        DynTBS_A?.Updates()
                    End If

                    If txt(1).Contains("SCAT") Then
                        stat = 1
                    End If


                Case "CIN"

                    ChannelCount += 1
                    If ChannelCount > endingchannel Then Continue For
                    If ChannelCount > Main.GDVChannels_A.Table.Rows.Count Then Continue For

                    ' Each record gets its own 13-field array. Column 0 is the target row, columns
                    ' 1 and 2 come from the record, column 3 tags the source, and the rest are
                    ' fixed values.
                    entry = New String(12) {}
                    entry(0) = ChannelCount
                    entry(1) = txt(1)
                    entry(2) = txt(2)
                    entry(3) = "History Log"
                    entry(4) = "False"
                    entry(5) = "False"
                    entry(6) = "False"
                    entry(7) = "False"
                    entry(8) = "False"
                    entry(9) = "False"
                    entry(10) = "NONE"
                    entry(11) = "AUTO"
                    entry(12) = "AUTO"

                    ImportPrompt(entry, t, 1, Main.GDVChannels_A)

                ' Handled like CIN, except that column 2 is always "OFF" instead of being read
                ' from the record. It uses up a channel row number in the same way.
                Case "TFQ"

                    ChannelCount += 1
                    If ChannelCount > endingchannel Then Continue For
                    If ChannelCount > Main.GDVChannels_A.Table.Rows.Count Then Continue For

                    entry = New String(12) {}
                    entry(0) = ChannelCount
                    entry(1) = txt(1)
                    entry(2) = "OFF"
                    entry(3) = "History Log"
                    entry(4) = "False"
                    entry(5) = "False"
                    entry(6) = "False"
                    entry(7) = "False"
                    entry(8) = "False"
                    entry(9) = "False"
                    entry(10) = "NONE"
                    entry(11) = "AUTO"
                    entry(12) = "AUTO"

                    ImportPrompt(entry, t, 1, Main.GDVChannels_A)

                Case "TIN"

                    ' The skip comes before tcount is raised, so suppressed TIN records leave no
                    ' gaps in the trunk-list rows.
                    If stat = 1 Then Continue For

                    tcount += 1
                    If tcount > endingchanneltrunklist Then Continue For
                    If tcount > Main.GDVTrunkListBank_A.Table.Rows.Count Then Continue For

                    ' Trunk-list entries have six fields and go to ImportPrompt with mode 4 and
                    ' the trunk-list grid. Channel entries use mode 1 and the channel grid.
                    tentry = New String(5) {}
                    tentry(0) = tcount
                    tentry(1) = txt(1)
                    tentry(2) = "History Log"
                    tentry(3) = "False"
                    tentry(4) = "False"
                    tentry(5) = String.Empty
                    ImportPrompt(tentry, count, 4, Main.GDVTrunkListBank_A)

            End Select

        Next

    End Sub

    ''' <summary>
    ''' type 1 reads clipboard lines, 3 reads the RR node list and 4 reads the history log. Type 2
    ''' and any other value import nothing, but the grid is still refreshed.
    ''' </summary>
    Public Sub Import(ByVal type As Integer, ByVal arrlist As ArrayList, ByVal NodeList As List(Of String), ByVal startingchannel As Integer, ByVal endingchannel As Integer, _
                           ByVal Bank As Integer, ByVal startingchanneltrunklist As Integer, ByVal endingchanneltrunklist As Integer)

        ' With On Error Resume Next, a runtime error raised in a called import makes execution
        ' resume at the next statement here. DataGridRefresh and the cursor reset therefore still
        ' run.
        On Error Resume Next

        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' Pending grid edits are finished before rows are overwritten. DoEvents lets the wait
        ' cursor show before the long import loop starts.
        FinishEdits("")
        Application.DoEvents()

        ' A bank number below 1 imports nothing, but the cursors set above are restored first.
        If Bank < 1 Then
            Main.fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If

        ' Only ImportClipboard fills this ByRef counter, which is why the count message below is
        ' shown for type 1 only.
        Dim count As Integer  'used for messagebox

        Select Case type
            Case 1
                ImportClipboard(arrlist, startingchannel, endingchannel, Bank, startingchanneltrunklist, endingchanneltrunklist, count)
            Case 2

            Case 3
                Me.ImportRR(NodeList, startingchannel, endingchannel, Bank, startingchanneltrunklist, endingchanneltrunklist)

            Case 4
                ImportHistoryLog(arrlist, startingchannel, endingchannel, Bank, startingchanneltrunklist, endingchanneltrunklist)

        End Select

        DataGridRefresh()

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

        Select Case type
            Case 1
                Common_PS_RF.Message(FrmImportClipboard1, count & " Channels Imported", False)

        End Select

    End Sub

    ''' <summary>
    ''' The target is chosen by the selected tab of Main.DynDB_A.TabControl2: "TabPage22" fills
    ''' channels and "TabPage24" fills the trunk list. Any other tab imports nothing. Count grows
    ''' only for lines that pass both bounds checks, so it reports rows actually sent to
    ''' ImportPrompt.
    ''' </summary>
    Private Sub ImportClipboard(ByVal arrlist As ArrayList, ByVal startingchannel As Integer, ByVal endingchannel As Integer,
                           ByVal Bank As Integer, ByVal startingchanneltrunklist As Integer, ByVal endingchanneltrunklist As Integer, ByRef Count As Integer)

        Dim ChannelCount As Integer = startingchannel - 1
        Dim tcount As Integer = startingchanneltrunklist - 1

        Dim entry() As String = New String() {}    'frequencies, ctcss and names from clipboard
        Dim tentry() As String

        Dim t As Integer

        If Main.DynDB_A.TabControl2.SelectedTab.Name = "TabPage22" Then

            entry = New String(12) {}

            For Each item As String In arrlist

                ' Each line is split on tabs and CR/LF. Field 0 goes to column 3, field 1 is the
                ' frequency, field 3 goes to column 2 and field 4 goes to column 11.
                tentry = item.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)

                ChannelCount += 1
                If ChannelCount > endingchannel Then Continue For
                If ChannelCount > Main.GDVChannels_A.Table.Rows.Count Then Continue For

                entry(0) = ChannelCount
                ' Val reads the leading number and returns 0 for text that is not numeric. The
                ' format pads to four integer and four decimal digits, so "146.52" becomes
                ' "0146.5200" and a blank becomes "0000.0000".
                entry(1) = Format(Val(tentry(1)), "0000.0000")
                entry(2) = tentry(3)
                entry(3) = tentry(0)
                entry(4) = "False"
                entry(5) = "False"
                entry(6) = "False"
                entry(7) = "False"
                entry(8) = "False"
                entry(9) = "False"
                entry(10) = "NONE"
                entry(11) = tentry(4)
                entry(12) = "AUTO"

                ImportPrompt(entry, t, 1, Main.GDVChannels_A)
                Count += 1

            Next


        ElseIf Main.DynDB_A.TabControl2.SelectedTab.Name = "TabPage24" Then

            entry = New String(5) {}

            For Each item As String In arrlist

                ' For trunk-list lines, field 1 goes to column 1 and field 0 goes to column 2, the
                ' reverse of their order in the line.
                tentry = item.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)

                tcount += 1
                If tcount > endingchanneltrunklist Then Continue For
                If tcount > Main.GDVTrunkListBank_A.Table.Rows.Count Then Continue For

                entry(0) = tcount
                entry(1) = tentry(1)
                entry(2) = tentry(0)
                entry(3) = "False"
                entry(4) = "False"
                entry(5) = String.Empty

                ImportPrompt(entry, t, 4, Main.GDVTrunkListBank_A)
                Count += 1

            Next

        End If

    End Sub

    ''' <summary>
    ''' Dialog settings live in Main.ImportCheckBoxOptions_A and the frmDLULTextBox fields. They are
    ''' loaded into the dialog before it opens and written back after it closes, so the next import
    ''' starts from the last choices.
    ''' </summary>
    Public Sub ImportXML(ByVal filename As String, ByVal type As Integer)

        On Error Resume Next

        Const item = "Import XML"

        Dim string1() As String
        Dim fFrmImport As New FrmImport_A

        ' Each check box has one bit: 1, 2, 4, 8 and 16 for CheckBox1 to CheckBox5. A stored mask
        ' of 9 checks CheckBox1 and CheckBox4.
        If (Main.ImportCheckBoxOptions_A And 1) Then fFrmImport.CheckBox1.Checked = True  'if converstion was selected then set checkbox1 checked to true
        If (Main.ImportCheckBoxOptions_A And 2) Then fFrmImport.CheckBox2.Checked = True
        If (Main.ImportCheckBoxOptions_A And 4) Then fFrmImport.CheckBox3.Checked = True
        If (Main.ImportCheckBoxOptions_A And 8) Then fFrmImport.CheckBox4.Checked = True
        If (Main.ImportCheckBoxOptions_A And 16) Then fFrmImport.CheckBox5.Checked = True

        If frmDLULTextBox1 <> String.Empty Then
            fFrmImport.TextBox1.Text = frmDLULTextBox1
        Else
            fFrmImport.TextBox1.Text = "1"
        End If

        ' The TextBox2 default depends on MaxChannels: 500 for 550 and 1000 for 1100. For any
        ' other MaxChannels value, TextBox2 keeps the dialog's own text, and the remembered value
        ' is not applied.
        If Main.MaxChannels = 550 Then
            If frmDLULTextBox2 <> String.Empty Then
                fFrmImport.TextBox2.Text = frmDLULTextBox2
            Else
                fFrmImport.TextBox2.Text = "500"
            End If
        Else
            If Main.MaxChannels = 1100 Then
                If frmDLULTextBox2 <> String.Empty Then
                    fFrmImport.TextBox2.Text = frmDLULTextBox2
                Else
                    fFrmImport.TextBox2.Text = "1000"
                End If
            End If
        End If

        If frmDLULTextBox3 <> String.Empty Then
            fFrmImport.TextBox3.Text = frmDLULTextBox3
        Else
            fFrmImport.TextBox3.Text = "1"
        End If

        If frmDLULTextBox4 <> String.Empty Then
            fFrmImport.TextBox4.Text = frmDLULTextBox4
        Else
            fFrmImport.TextBox4.Text = "1"
        End If

        If frmDLULTextBox5 <> String.Empty Then
            fFrmImport.TextBox5.Text = frmDLULTextBox5
        Else
            fFrmImport.TextBox5.Text = "1"
        End If

        If frmDLULTextBox6 <> String.Empty Then
            fFrmImport.TextBox6.Text = frmDLULTextBox6
        Else
            fFrmImport.TextBox6.Text = "10"
        End If

        If frmDLULTextBox7 <> String.Empty Then
            fFrmImport.TextBox7.Text = frmDLULTextBox7
        Else
            fFrmImport.TextBox7.Text = "10"
        End If

        If frmDLULTextBox8 <> String.Empty Then
            fFrmImport.TextBox8.Text = frmDLULTextBox8
        Else
            fFrmImport.TextBox8.Text = "10"
        End If


        ' The channel limit passes through from Main.MaxChannels, while the trunk-list limit is
        ' always 11.
        fFrmImport.tempmaxchannels = Main.MaxChannels
        fFrmImport.tempmaxtglist = 11
        fFrmImport.Text = item
        fFrmImport.Label2.Text = filename
        fFrmImport.ShowDialog(Me)

        ' Rebuilds the bit mask from the check boxes with the same bit values used when the dialog
        ' was filled.
        Main.ImportCheckBoxOptions_A = (IIf(fFrmImport.CheckBox1.Checked, 1, 0) Or
                                 IIf(fFrmImport.CheckBox2.Checked, 2, 0) Or
                                 IIf(fFrmImport.CheckBox3.Checked, 4, 0) Or
                                 IIf(fFrmImport.CheckBox4.Checked, 8, 0) Or
                                 IIf(fFrmImport.CheckBox5.Checked, 16, 0))

        ' The text values are saved before the Tag check, so they are kept even when the dialog
        ' returns no usable result.
        frmDLULTextBox1 = fFrmImport.TextBox1.Text
        frmDLULTextBox2 = fFrmImport.TextBox2.Text
        frmDLULTextBox3 = fFrmImport.TextBox3.Text
        frmDLULTextBox4 = fFrmImport.TextBox4.Text
        frmDLULTextBox5 = fFrmImport.TextBox5.Text
        frmDLULTextBox6 = fFrmImport.TextBox6.Text
        frmDLULTextBox7 = fFrmImport.TextBox7.Text
        frmDLULTextBox8 = fFrmImport.TextBox8.Text

        ' The dialog reports its result through Tag. A missing Tag, or one shorter than seven
        ' characters, ends the import. OrElse keeps CType from running on Nothing.
        If fFrmImport.Tag Is Nothing OrElse CType(fFrmImport.Tag, String).Length < 7 Then
            fFrmImport.Dispose()
            fFrmImport = Nothing
            Exit Sub
        End If

        string1 = CType(fFrmImport.Tag, String).Split(CChar(","))

        string1 = CType(fFrmImport.Tag, String).Split(CChar(","))
        fFrmImport.Dispose()
        fFrmImport = Nothing
        Application.DoEvents()
        If string1 Is Nothing Then
            Exit Sub
        End If


        Dim CustSearchStr() As String = Nothing
        Dim Bank1SearchStr() As String = Nothing

        ' Fields 4 and 5 may hold three numbers joined by dashes. Blank fields are left as they
        ' are.
        If string1(4) <> String.Empty Then
            CustSearchStr = string1(4).Split(("-").ToCharArray)
        End If

        If string1(5) <> String.Empty Then
            Bank1SearchStr = string1(5).Split(("-").ToCharArray)
        End If

        If (CustSearchStr IsNot Nothing) Then
            ' Three dash-separated numbers a-b-c become one index: (a-1)*100 + (b-1)*10 + (c-1) +
            ' 1. For example, "2-3-4" gives 100 + 20 + 3 + 1 = 124, and "1-1-1" gives 1.
            string1(4) = CStr(((CDbl(CustSearchStr(0)) - 1) * 100) + ((CDbl(CustSearchStr(1)) - 1) * 10) + (CDbl(CustSearchStr(2)) - 1) + 1)
        End If

        If (Bank1SearchStr IsNot Nothing) Then
            string1(5) = CStr(((CDbl(Bank1SearchStr(0)) - 1) * 100) + ((CDbl(Bank1SearchStr(1)) - 1) * 10) + (CDbl(Bank1SearchStr(2)) - 1) + 1)
        End If
        ' The wait cursor covers only the ImportXML1 call, not the time the dialog is open.
        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ImportXML1(filename, string1)
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Removes every row from every table in Main.GDSMain, but keeps the table schemas.
    ''' </summary>
    Private Sub ClearTblRows()

        For Each tbl As DataTable In Main.GDSMain.Tables
            tbl.Rows.Clear()
        Next

    End Sub

    ''' <summary>
    ''' Column 0 of the changed row is a bank number and column 1 is its name. Only the Change and
    ''' Commit actions retitle the three tabs for that bank. Bank numbers outside 1 to 10 change no
    ''' titles, but every call still enables Button6.
    ''' </summary>
    Private Sub ScanTable_Changed(ByVal sender As System.Object, ByVal e As System.Data.DataRowChangeEventArgs)

        If e.Action = DataRowAction.Change OrElse e.Action = DataRowAction.Commit Then
            ' Trim makes a name of only spaces count as blank, which gives a plain "Bank n" title.
            ' A non-blank name is shown without trimming.
            If CStr(e.Row.Item(1)).Trim <> String.Empty Then
                Select Case e.Row.Item(0)
                    Case 1
                        TabPage01.Text = "Bank 1 - " & e.Row.Item(1)
                        TabPage30.Text = "Bank 1 - " & e.Row.Item(1)
                        DynTBS_A.TabPage1.Text = "Bank 1 - " & e.Row.Item(1)
                    Case 2
                        TabPage02.Text = "Bank 2 - " & e.Row.Item(1)
                        TabPage31.Text = "Bank 2 - " & e.Row.Item(1)
                        DynTBS_A.TabPage2.Text = "Bank 2 - " & e.Row.Item(1)
                    Case 3
                        TabPage03.Text = "Bank 3 - " & e.Row.Item(1)
                        TabPage32.Text = "Bank 3 - " & e.Row.Item(1)
                        DynTBS_A.TabPage3.Text = "Bank 3 - " & e.Row.Item(1)
                    Case 4
                        TabPage04.Text = "Bank 4 - " & e.Row.Item(1)
                        TabPage33.Text = "Bank 4 - " & e.Row.Item(1)
                        DynTBS_A.TabPage4.Text = "Bank 4 - " & e.Row.Item(1)
                    Case 5
                        TabPage05.Text = "Bank 5 - " & e.Row.Item(1)
                        TabPage34.Text = "Bank 5 - " & e.Row.Item(1)
                        DynTBS_A.TabPage5.Text = "Bank 5 - " & e.Row.Item(1)
                    Case 6
                        TabPage06.Text = "Bank 6 - " & e.Row.Item(1)
                        TabPage35.Text = "Bank 6 - " & e.Row.Item(1)
                        DynTBS_A.TabPage6.Text = "Bank 6 - " & e.Row.Item(1)
                    Case 7
                        TabPage07.Text = "Bank 7 - " & e.Row.Item(1)
                        TabPage36.Text = "Bank 7 - " & e.Row.Item(1)
                        DynTBS_A.TabPage7.Text = "Bank 7 - " & e.Row.Item(1)
                    Case 8
                        TabPage08.Text = "Bank 8 - " & e.Row.Item(1)
                        TabPage37.Text = "Bank 8 - " & e.Row.Item(1)
                        DynTBS_A.TabPage8.Text = "Bank 8 - " & e.Row.Item(1)
                    Case 9
                        TabPage09.Text = "Bank 9 - " & e.Row.Item(1)
                        TabPage38.Text = "Bank 9 - " & e.Row.Item(1)
                        DynTBS_A.TabPage9.Text = "Bank 9 - " & e.Row.Item(1)
                    Case 10
                        TabPage010.Text = "Bank 10 - " & e.Row.Item(1)
                        TabPage39.Text = "Bank 10 - " & e.Row.Item(1)
                        DynTBS_A.TabPage10.Text = "Bank 10 - " & e.Row.Item(1)
                End Select
            Else
                Select Case e.Row.Item(0)
                    Case 1
                        TabPage01.Text = "Bank 1"
                        TabPage30.Text = "Bank 1"
                        DynTBS_A.TabPage1.Text = "Bank 1"
                    Case 2
                        TabPage02.Text = "Bank 2"
                        TabPage31.Text = "Bank 2"
                        DynTBS_A.TabPage2.Text = "Bank 2"
                    Case 3
                        TabPage03.Text = "Bank 3"
                        TabPage32.Text = "Bank 3"
                        DynTBS_A.TabPage3.Text = "Bank 3"
                    Case 4
                        TabPage04.Text = "Bank 4"
                        TabPage33.Text = "Bank 4"
                        DynTBS_A.TabPage4.Text = "Bank 4"
                    Case 5
                        TabPage05.Text = "Bank 5"
                        TabPage34.Text = "Bank 5"
                        DynTBS_A.TabPage5.Text = "Bank 5"
                    Case 6
                        TabPage06.Text = "Bank 6"
                        TabPage35.Text = "Bank 6"
                        DynTBS_A.TabPage6.Text = "Bank 6"
                    Case 7
                        TabPage07.Text = "Bank 7"
                        TabPage36.Text = "Bank 7"
                        DynTBS_A.TabPage7.Text = "Bank 7"
                    Case 8
                        TabPage08.Text = "Bank 8"
                        TabPage37.Text = "Bank 8"
                        DynTBS_A.TabPage8.Text = "Bank 8"
                    Case 9
                        TabPage09.Text = "Bank 9"
                        TabPage38.Text = "Bank 9"
                        DynTBS_A.TabPage9.Text = "Bank 9"
                    Case 10
                        TabPage010.Text = "Bank 10"
                        TabPage39.Text = "Bank 10"
                        DynTBS_A.TabPage10.Text = "Bank 10"
                End Select
            End If
        End If

        ' The shared flag makes sure Button6 is enabled only once after the last AcceptChanges.
        ' Later changes find the flag already set and do nothing.
        If Main.ButtonEnabled = False Then
            Button6.Enabled = True
            Main.ButtonEnabled = True
        End If

    End Sub

    ' Row changed event. 
    Private Sub AnyTable_Changed(ByVal sender As System.Object, ByVal e As System.Data.DataRowChangeEventArgs)

        ' Any change to a table wired to this handler enables Button6 the same way, without the
        ' scan table's tab retitling.
        If Main.ButtonEnabled = False Then
            Button6.Enabled = True
            Main.ButtonEnabled = True
        End If

    End Sub

    ''' <summary>
    ''' DataSet.AcceptChanges raises RowChanged events with the Commit action for changed rows.
    ''' Handlers such as those above can therefore re-enable the button while it runs. Disabling
    ''' Button6 and clearing the flag after the commit leaves both off until the next edit.
    ''' </summary>
    Private Sub AcceptChanges()

        Main.GDSMain.AcceptChanges()
        Button6.Enabled = False
        Main.ButtonEnabled = False

    End Sub

End Class
