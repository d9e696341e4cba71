' Shows the control-channel lines the scanner reports, optionally logs them to a file, and starts
' or stops that output on the scanner. AddCCHOutput turns each line into a CCRow held in al, and
' the grid fetches cell text on demand through CellValueNeeded, so al and the grid's RowCount must
' always be changed together. TurnOn and TurnOff switch the serial link to DLUL mode, rewrite
' field 3 of the SCN setting (or send 4013 in operation mode 7), then return to polling, while
' _IsOn records which of the two ran last. The check boxes, combo box and folder button write
' straight to shared settings. Option Compare Text makes this file's string comparisons, such as
' the column-name match, case-insensitive.
Option Compare Text


Public Class DynamicCCHOutput
    ''' <summary>
    ''' Rows behind the grid, oldest first; the row index the grid asks for is used directly as an
    ''' index into this list.
    ''' </summary>
    Public al As New ArrayList
    ''' <summary>
    ''' Set only at the end of TurnOn, TurnOn1 and TurnOff, so it stays unchanged when Allow refuses
    ''' the call.
    ''' </summary>
    Private _IsOn As Boolean

    ''' <summary>
    ''' Copies the shared settings into the controls; setting Checked raises the CheckedChanged
    ''' handlers, which write the same values back.
    ''' </summary>
    Private Sub DynamicScope_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckBox1.Checked = CCHExtendendData
        CheckBox2.Checked = CChLogToBox
        CheckBox3.Checked = CCHLogToFile
        ComboBox1.Text = CStr(CCDeleteRows)
    End Sub

    Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent because the grid must already exist before columns are
        ' added to it.
        FormatGrid()
    End Sub

    Private Sub DynamicCCHOutput_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The 180 pixels left of the tab width become the strip where the buttons and options are
        ' lined up 10 pixels right of the grid.
        DataGridView13.Height = fMain.TabPage21.Height - 15
        DataGridView13.Width = fMain.TabPage21.Width - 180

        Label1.Left = DataGridView13.Right + 10
        Label2.Left = DataGridView13.Right + 10

        CheckBox1.Left = DataGridView13.Right + 10
        CheckBox2.Left = DataGridView13.Right + 10
        CheckBox3.Left = DataGridView13.Right + 10

        ComboBox1.Left = DataGridView13.Right + 10

        Button1.Left = DataGridView13.Right + 10
        Button2.Left = DataGridView13.Right + 10
        Button3.Left = DataGridView13.Right + 10
    End Sub

    ''' <summary>
    ''' The column names set here must match the names tested in CellValueNeeded, or those cells
    ''' stay empty.
    ''' </summary>
    Private Sub FormatGrid()
        Dim Column1 As New DataGridViewTextBoxColumn()
        Dim Column2 As New DataGridViewTextBoxColumn()
        Dim Column3 As New DataGridViewTextBoxColumn()

        With DataGridView13
            .AutoGenerateColumns = False

            With Column1
                .Name = "Column1"
                .HeaderText = "Date / Time"
                .Width = 125
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DataPropertyName = "Column1"
            End With

            With Column2
                .Name = "Column2"
                .HeaderText = "Type"
                .Width = 50
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DataPropertyName = "Column2"
            End With

            With Column3
                .Name = "Column3"
                .HeaderText = "C-CH Output"
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                .FillWeight = 100
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DataPropertyName = "Column3"
            End With

            .Columns.Add(Column1)
            .Columns.Add(Column2)
            .Columns.Add(Column3)
        End With
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        CCHExtendendData = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        CChLogToBox = CheckBox2.Checked
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        CCHLogToFile = CheckBox3.Checked
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Text that is not numeric is ignored, so the previous row limit stays in force.
        If IsNumericStr(ComboBox1.Text) Then
            CCDeleteRows = CInt(ComboBox1.Text)
        End If
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView13.SelectionChanged
        ' Clears the highlight right away, so no row is ever shown as selected.
        If DataGridView13.CurrentRow IsNot Nothing Then DataGridView13.CurrentRow.Selected = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim fd As New MyFolderBrowserDialog
        Dim rslt As DialogResult

        fd.Description = "Select The Folder For The C-CH Output Log"
        fd.SelectedPath = CChLogFolder
        fd.ShowNewFolderButton = True
        rslt = fd.ShowDialog()

        If rslt = Windows.Forms.DialogResult.OK Then
            CChLogFolder = fd.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' With nothing shown, no confirmation is asked.
        If DataGridView13.Rows.Count = 0 Then Exit Sub

        If MyMessageBox.Show(Me, Button2.Text + vbCr + vbCr + "Are You Sure?", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' The list and the row count are reset together so the grid never asks for a row index
        ' that the list no longer holds.
        al.Clear()
        DataGridView13.RowCount = 0
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If _IsOn = False Then
            TurnOn()
        Else
            TurnOff()
        End If
    End Sub

    Private Sub dataGridView1_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles DataGridView13.CellValueNeeded
        ' Guards the index below when the list is empty while the grid still asks for a value.
        If al.Count = 0 Then Exit Sub

        With CType(al(e.RowIndex), CCRow)
            Select Case DataGridView13.Columns(e.ColumnIndex).Name
                Case "Column1"
                    e.Value = .Column1
                Case "Column2"
                    e.Value = .Column2
                Case "Column3"
                    e.Value = .Column3
            End Select
        End With
    End Sub

    Public Sub TurnOn()
        Dim arr() As String = Nothing

        ' When Allow refuses, nothing is sent and the button text and _IsOn keep their old values.
        If fMain.Allow(1, Nothing) = False Then Exit Sub

        Cursor = Cursors.WaitCursor

        Button3.Text = "Stop"
        ' Extended data is locked while output runs, because its choice was written to the scanner
        ' only at start.
        CheckBox1.Enabled = False

        ChangeOperationModeDLUL()

        If OperationMode = 1 OrElse OperationMode = 3 OrElse OperationMode = 4 Then
            If ScannerMode = 30 Then
                RadioSpecific.RS_SendOutOfMenu()
            End If

            fMain.TxrxSerialPortDLULModes("PRG" + vbCr)

            arr = fMain.TxrxSerialPortDLULModes("SCN" + vbCr).Split(CChar(","))
            ' Field 3 is only rewritten when the SCN reply has at least four comma-separated
            ' fields: 1 without extended data, 2 with it; TurnOff writes 0.
            If arr.Length > 3 Then
                If CheckBox1.Checked = False Then
                    arr(3) = "1"
                Else
                    arr(3) = "2"
                End If
                fMain.TxrxSerialPortDLULModes(ConvertArrayToString(arr) + vbCr)
            End If

            fMain.TxrxSerialPortDLULModes_EPG_vbCr(False, False)

            ' Polling is started again after the PRG/SCN exchange ended with the EPG command.
            fMain.TimerPollStart()
        ElseIf OperationMode = 7 Then
            Dim extdat As String

            If CheckBox1.Checked = False Then
                extdat = "1"
            Else
                extdat = "2"
            End If

            ' In mode 7 the same 1 or 2 choice goes out in a 4013 command, sent without vbCr.
            fMain.TxrxSerialPortDLULModes("4013 " + extdat)
        End If

        ChangeOperationModePoll()

        _IsOn = True
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Sets only the button, the check box and _IsOn, sending nothing to the scanner.
    ''' </summary>
    Public Sub TurnOn1()
        Button3.Text = "Stop"
        CheckBox1.Enabled = False

        _IsOn = True
    End Sub

    Public Sub TurnOff()
        Dim arr() As String = Nothing

        If fMain.Allow(1, Nothing) = False Then Exit Sub

        Cursor = Cursors.WaitCursor

        Button3.Text = "Start"
        CheckBox1.Enabled = True

        ChangeOperationModeDLUL()

        If OperationMode = 1 OrElse OperationMode = 3 OrElse OperationMode = 4 Then
            ClearComPort()

            If ScannerMode = 30 Then
                RadioSpecific.RS_SendOutOfMenu()
            End If

            fMain.TxrxSerialPortDLULModes("PRG" + vbCr)

            arr = fMain.TxrxSerialPortDLULModes("SCN" + vbCr).Split(CChar(","))
            If arr.Length > 3 Then
                arr(3) = "0"
                fMain.TxrxSerialPortDLULModes(ConvertArrayToString(arr) + vbCr)
            End If

            fMain.TxrxSerialPortDLULModes_EPG_vbCr(False, False)

            fMain.TimerPollStart()
        ElseIf OperationMode = 7 Then
            Dim extdat As String = "0"

            fMain.TxrxSerialPortDLULModes("4013 " + extdat)
        End If

        ChangeOperationModePoll()

        _IsOn = False
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' One control-channel line the scanner sent while the output is on, its type first ("MOT,15C,0,D110",
    ''' with the decoded text after it in extended mode). With Log To Box it becomes the last row,
    ''' the oldest rows going past Grid Max. Rows; with Log To File it is added to
    ''' "C-CH Output Log.txt" in CChLogFolder.
    ''' </summary>
    Public Sub AddCCHOutput(Line As String)
        ' The first comma splits the type from the rest: for "MOT,15C,0,D110", x is 3, Column2
        ' gets "MOT" and Column3 "15C,0,D110". A line without a comma gives x = -1, and Substring
        ' throws.
        Dim x As Integer = Line.IndexOf(","c)
        Dim Row As New CCRow(GetCurrentDateTime(1), Line.Substring(0, x), Line.Substring(x + 1))
        If CChLogToBox Then
            al.Add(Row)
            ' Trims from the front, so with a limit of 500 the 501st row pushes out the oldest; a
            ' limit of 0 or less empties the list.
            Do While al.Count > CCDeleteRows
                al.RemoveAt(0)
            Loop
            ' Setting RowCount and invalidating makes the grid request the new cells through
            ' CellValueNeeded.
            DataGridView13.RowCount = al.Count
            DataGridView13.Invalidate()
        End If
        If CCHLogToFile Then
            ' The file is written even when Log To Box is off, one tab-separated line per output
            ' line.
            IO.File.AppendAllText(IO.Path.Combine(CChLogFolder, "C-CH Output Log.txt"), Row.Column1 & vbTab & Row.Column2 & vbTab & Row.Column3 & vbCrLf)
        End If
    End Sub

    Public ReadOnly Property IsOn As Boolean
        Get
            Return _IsOn
        End Get
    End Property
End Class

Public Class CCRow
    Property Column1 As String
    Property Column2 As String
    Property Column3 As String

    ''' <summary>
    ''' Leaves all three columns as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(Column1 As String, Column2 As String, Column3 As String)
        ' Writes the backing fields because the parameters hide the property names.
        _Column1 = Column1
        _Column2 = Column2
        _Column3 = Column3
    End Sub
End Class
