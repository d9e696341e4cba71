' Loads delimited text from a file or the clipboard into a grid of nine data columns plus an
' Ignore check column, guesses what each column holds, and passes the rows the user keeps to
' DynDB_B.Import. On load, FormatGrid builds the columns, the nine combo boxes above them get
' their choices, and the file dialog opens. GetFileData and GetClipBoardData both feed
' ProcessData, which splits the lines into grid rows and then calls Analyze to preset the combos.
' ComboBoxN sits over grid column N-1 inside Panel1. AdjustComboBoxes and the scroll handler keep
' the combos aligned with their columns, and Button5 relies on that same index pairing to read
' each row. Option Compare Text makes the = and <> string tests here ignore case, though
' String.Contains is not affected.
Option Compare Text
Option Explicit On

Imports System.IO

Public Class FrmImportCSV

    ''' <summary>
    ''' The steps run in a required order: the grid columns must exist before AdjustComboBoxes reads
    ''' their widths, and GetFileData comes last, so the dialog opens over a ready form. Cancelling
    ''' it leaves an empty grid.
    ''' </summary>
    Private Sub FrmImportClipboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        General.SetFormIcon(Me)

        FormatGrid()

        ' The six names must match the strings that Button5 looks up and that Analyze assigns,
        ' since both work by text. Index 0, Ignore, is the default that Clear also restores.
        ComboBox1.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})
        ComboBox2.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})
        ComboBox3.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})
        ComboBox4.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})
        ComboBox5.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})
        ComboBox6.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})
        ComboBox7.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})
        ComboBox8.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})
        ComboBox9.Items.AddRange(New Object() {"Ignore", "Frequency", "Talk Group ID", "Text Tag", "Modulation", "Tone"})

        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0
        ComboBox5.SelectedIndex = 0
        ComboBox6.SelectedIndex = 0
        ComboBox7.SelectedIndex = 0
        ComboBox8.SelectedIndex = 0
        ComboBox9.SelectedIndex = 0

        ' Panel1 is made far wider than the form, so combos placed past the visible edge still fit
        ' inside it while the scroll handler slides the panel left.
        Panel1.Width = 10000
        AdjustComboBoxes()

        ' The tag holds a list of status texts. In this form only entry 0, the empty one, is ever
        ' read, here and in Clear.
        Label2.Tag = New String() {String.Empty, "Unable To Determine", "Conv. Freqs", "Trunking Freqs", "Trunking Talk Groups", "RR Conv. Freqs", "RR Trunking Freqs", "RR Trunking Talk Groups"}
        Label2.Text = CType(Label2.Tag, String())(0)

        ' The group boxes run left to right, each 10 pixels after the previous one, starting 10
        ' pixels right of Panel4.
        GroupBox1.Left = Panel4.Left + 10
        GroupBox2.Left = GroupBox1.Right + 10
        GroupBox3.Left = GroupBox2.Right + 10
        GroupBox4.Left = GroupBox3.Right + 10

        GetFileData()

    End Sub

    ''' <summary>
    ''' The grid keeps the same margin on both sides, less 14. Panel2 fills the left margin and
    ''' Panel3 is a 16-pixel strip right of the grid.
    ''' </summary>
    Private Sub FrmImportCSV_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        DataGridView14.Width = Me.Width - DataGridView14.Left * 2 - 14

        Panel2.Left = 0 : Panel2.Width = DataGridView14.Left - 1
        Panel3.Left = DataGridView14.Right + 1 : Panel3.Width = 16

        DataGridView14.Height = Panel4.Top - DataGridView14.Top - 10

        ' Button6 follows the right edge until the form is 1003 wide, then stays put. With a
        ' 75-wide button, an 800-wide form gives Left 697, while 1200 gives 900.
        If Me.Width < 1003 Then
            Button6.Left = Me.Width - Button6.Width - 28
        Else
            Button6.Left = 1003 - Button6.Width - 28
        End If

    End Sub

    ''' <summary>
    ''' Any column resize changes the offsets of every combo to its right, so all nine are
    ''' recomputed.
    ''' </summary>
    Private Sub DataGridView14_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView14.ColumnWidthChanged
        AdjustComboBoxes()
    End Sub

    ''' <summary>
    ''' Only horizontal scrolling moves the combos. With the grid Left at 12 and NewValue 100,
    ''' Panel1.Left becomes -88, so the combos slide with their columns.
    ''' </summary>
    Private Sub DataGridView14_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView14.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then Panel1.Left = DataGridView14.Left - e.NewValue
    End Sub

    ''' <summary>
    ''' The tag remembers the last state set. An unset tag converts to False, so the first click
    ''' ticks every Ignore box and the next one clears them all.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Checkbox
        Dim Value As Boolean = Not CType(Button1.Tag, Boolean)
        Button1.Tag = Value
        For Each Row As DataGridViewRow In DataGridView14.Rows
            Row.Cells(9).Value = Value
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The wait cursor is shown on both this form and fMain while the file is read and parsed.
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        GetFileData()
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        GetClipBoardData()
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Empties the grid and resets every combo to Ignore.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Clear()
    End Sub

    ''' <summary>
    ''' Hands the rows not ticked Ignore on to the DMA editor's import as channel rows (name,
    ''' frequency or talk group, LCN, tone, mode), each taken from the column chosen for it; with
    ''' "Text Tag Longer then 16 Characters Use Last" ticked a longer name keeps its last 16.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Without DynDB_B the click does nothing and shows no message.
        If DynDB_B Is Nothing Then Exit Sub
        ' The array order makes a box's index equal the grid column index (Col0 to Col8), which is
        ' what Row.Cells(index) depends on.
        Dim Boxes() As ComboBox = {ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5, ComboBox6, ComboBox7, ComboBox8, ComboBox9}
        Dim Rows As New ArrayList
        For Each Row As DataGridViewRow In DataGridView14.Rows
            ' An untouched Ignore cell is Nothing, which CBool turns into False, so rows are
            ' included unless their box is ticked.
            If Row.IsNewRow OrElse CBool(Row.Cells(9).Value) Then Continue For
            ' Field returns the trimmed text of the first column whose combo shows Name, or an
            ' empty string when no combo does. If two combos share a choice, the leftmost wins.
            ' Appending String.Empty turns a Nothing cell into "".
            Dim Field As Func(Of String, String) = Function(Name) If(Array.FindIndex(Boxes, Function(b) b.Text = Name) = -1, String.Empty, CStr(Row.Cells(Array.FindIndex(Boxes, Function(b) b.Text = Name)).Value & String.Empty).Trim)
            Dim TextTag As String = Field("Text Tag")
            ' A 20-character tag ABCDEFGHIJKLMNOPQRST becomes EFGHIJKLMNOPQRST.
            If CheckBox1.Checked AndAlso TextTag.Length > 16 Then TextTag = TextTag.Substring(TextTag.Length - 16)
            ' Each row has five tab-separated fields: tag, frequency and talk group joined
            ' together, an empty field, tone and modulation. If both frequency and talk group
            ' columns are chosen, their texts run together in the second field.
            Rows.Add(TextTag & vbTab & Field("Frequency") & Field("Talk Group ID") & vbTab & vbTab & Field("Tone") & vbTab & Field("Modulation"))
        Next
        ' Either every row is ignored or the grid is empty.
        If Rows.Count = 0 Then
            Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import")
            Exit Sub
        End If
        DynDB_B.Import(1, Rows, Nothing, Nothing, String.Empty, String.Empty)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Combo i is 16 narrower than grid column i-1. Its Left is the Ignore column width (shown
    ''' first) plus the widths of all earlier data columns plus 9. With Ignore 60, Col0 100 and Col1
    ''' 120: ComboBox1 gets Left 69 and Width 84, ComboBox2 gets Left 169 and Width 104, and
    ''' ComboBox3 gets Left 289.
    ''' </summary>
    Private Sub AdjustComboBoxes()

        Dim CBox2GridColumOffset As Integer = 16

        ComboBox1.Width = DataGridView14.Columns(0).Width - CBox2GridColumOffset
        ComboBox2.Width = DataGridView14.Columns(1).Width - CBox2GridColumOffset
        ComboBox3.Width = DataGridView14.Columns(2).Width - CBox2GridColumOffset
        ComboBox4.Width = DataGridView14.Columns(3).Width - CBox2GridColumOffset
        ComboBox5.Width = DataGridView14.Columns(4).Width - CBox2GridColumOffset
        ComboBox6.Width = DataGridView14.Columns(5).Width - CBox2GridColumOffset
        ComboBox7.Width = DataGridView14.Columns(6).Width - CBox2GridColumOffset
        ComboBox8.Width = DataGridView14.Columns(7).Width - CBox2GridColumOffset
        ComboBox9.Width = DataGridView14.Columns(8).Width - CBox2GridColumOffset

        Dim Offset As Integer = 9

        ComboBox1.Left = DataGridView14.Columns(9).Width + Offset

        ComboBox2.Left = DataGridView14.Columns(9).Width + _
                         DataGridView14.Columns(0).Width + Offset

        ComboBox3.Left = DataGridView14.Columns(9).Width + _
                         DataGridView14.Columns(0).Width + _
                         DataGridView14.Columns(1).Width + Offset

        ComboBox4.Left = DataGridView14.Columns(9).Width + _
                         DataGridView14.Columns(0).Width + _
                         DataGridView14.Columns(1).Width + _
                         DataGridView14.Columns(2).Width + Offset

        ComboBox5.Left = DataGridView14.Columns(9).Width + _
                         DataGridView14.Columns(0).Width + _
                         DataGridView14.Columns(1).Width + _
                         DataGridView14.Columns(2).Width + _
                         DataGridView14.Columns(3).Width + Offset

        ComboBox6.Left = DataGridView14.Columns(9).Width + _
                         DataGridView14.Columns(0).Width + _
                         DataGridView14.Columns(1).Width + _
                         DataGridView14.Columns(2).Width + _
                         DataGridView14.Columns(3).Width + _
                         DataGridView14.Columns(4).Width + Offset

        ComboBox7.Left = DataGridView14.Columns(9).Width + _
                         DataGridView14.Columns(0).Width + _
                         DataGridView14.Columns(1).Width + _
                         DataGridView14.Columns(2).Width + _
                         DataGridView14.Columns(3).Width + _
                         DataGridView14.Columns(4).Width + _
                         DataGridView14.Columns(5).Width + Offset

        ComboBox8.Left = DataGridView14.Columns(9).Width + _
                         DataGridView14.Columns(0).Width + _
                         DataGridView14.Columns(1).Width + _
                         DataGridView14.Columns(2).Width + _
                         DataGridView14.Columns(3).Width + _
                         DataGridView14.Columns(4).Width + _
                         DataGridView14.Columns(5).Width + _
                         DataGridView14.Columns(6).Width + Offset

        ComboBox9.Left = DataGridView14.Columns(9).Width + _
                         DataGridView14.Columns(0).Width + _
                         DataGridView14.Columns(1).Width + _
                         DataGridView14.Columns(2).Width + _
                         DataGridView14.Columns(3).Width + _
                         DataGridView14.Columns(4).Width + _
                         DataGridView14.Columns(5).Width + _
                         DataGridView14.Columns(6).Width + _
                         DataGridView14.Columns(7).Width + Offset

    End Sub

    ''' <summary>
    ''' The Ignore check column is added last, so it sits at index 9 while being displayed first.
    ''' Button1, Button5, ProcessData (Take 9) and Analyze (Count - 2) all rely on index 9. Sorting
    ''' is off on every column, so rows stay in the order they were read.
    ''' </summary>
    Private Sub FormatGrid()

        Dim Col0 As New DataGridViewTextBoxColumn
        Dim Col1 As New DataGridViewTextBoxColumn
        Dim Col2 As New DataGridViewTextBoxColumn
        Dim Col3 As New DataGridViewTextBoxColumn
        Dim Col4 As New DataGridViewTextBoxColumn
        Dim Col5 As New DataGridViewTextBoxColumn
        Dim Col6 As New DataGridViewTextBoxColumn
        Dim Col7 As New DataGridViewTextBoxColumn
        Dim Col8 As New DataGridViewTextBoxColumn
        Dim Col9 As New DataGridViewCheckBoxColumn

        DataGridView14.AutoGenerateColumns = False
        DataGridView14.ReadOnly = False
        DataGridView14.Enabled = True
        DataGridView14.SelectionMode = DataGridViewSelectionMode.CellSelect

        Col0.Name = "Col0" : Col0.HeaderText = "Column 1" : Col0.SortMode = DataGridViewColumnSortMode.NotSortable
        Col1.Name = "Col1" : Col1.HeaderText = "Column 2" : Col1.SortMode = DataGridViewColumnSortMode.NotSortable
        Col2.Name = "Col2" : Col2.HeaderText = "Column 3" : Col2.SortMode = DataGridViewColumnSortMode.NotSortable
        Col3.Name = "Col3" : Col3.HeaderText = "Column 4" : Col3.SortMode = DataGridViewColumnSortMode.NotSortable
        Col4.Name = "Col4" : Col4.HeaderText = "Column 5" : Col4.SortMode = DataGridViewColumnSortMode.NotSortable
        Col5.Name = "Col5" : Col5.HeaderText = "Column 6" : Col5.SortMode = DataGridViewColumnSortMode.NotSortable
        Col6.Name = "Col6" : Col6.HeaderText = "Column 7" : Col6.SortMode = DataGridViewColumnSortMode.NotSortable
        Col7.Name = "Col7" : Col7.HeaderText = "Column 8" : Col7.SortMode = DataGridViewColumnSortMode.NotSortable
        Col8.Name = "Col8" : Col8.HeaderText = "Column 9" : Col8.SortMode = DataGridViewColumnSortMode.NotSortable
        Col9.Name = "Col9" : Col9.HeaderText = "Ignore" : Col9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : Col9.DisplayIndex = 0 : Col9.Width = 60 : Col9.Resizable = DataGridViewTriState.False : Col9.SortMode = DataGridViewColumnSortMode.NotSortable

        DataGridView14.Columns.Add(Col0)
        DataGridView14.Columns.Add(Col1)
        DataGridView14.Columns.Add(Col2)
        DataGridView14.Columns.Add(Col3)
        DataGridView14.Columns.Add(Col4)
        DataGridView14.Columns.Add(Col5)
        DataGridView14.Columns.Add(Col6)
        DataGridView14.Columns.Add(Col7)
        DataGridView14.Columns.Add(Col8)
        DataGridView14.Columns.Add(Col9)

    End Sub

    ''' <summary>
    ''' The dialog starts with a default file name. Cancelling leaves the grid as it is.
    ''' </summary>
    Private Sub GetFileData()

        Dim FileName As String = "RR Mixed.txt"
        Using Dialog As New OpenFileDialog With {.FileName = FileName, .Filter = "Text and CSV files (*.txt;*.csv)|*.txt;*.csv|All files (*.*)|*.*"}
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim FileData() As String = File.ReadAllLines(Dialog.FileName)

            ProcessData(FileData)
        End Using

    End Sub

    ''' <summary>
    ''' The clipboard text is split on CR LF only, so text that uses bare LF line ends arrives as
    ''' one line. Any exception is shown to the user rather than raised.
    ''' </summary>
    Private Sub GetClipBoardData()

        Try
            Dim IData As IDataObject = Clipboard.GetDataObject
            If IData.GetDataPresent(DataFormats.Text) Then
                Dim Data() As String = CType(IData.GetData(DataFormats.Text), String).Split({ControlChars.CrLf}, StringSplitOptions.None)
                ProcessData(Data)
            End If

        Catch ex As Exception
            Message(Me, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Tab is the default delimiter. Auto counts tabs and commas over all lines and picks whichever
    ''' is more frequent. Three lines with four commas each and no tabs give 12 to 0, so comma is
    ''' used. A tie, including none of either, keeps tab and leaves the label unchanged.
    ''' RadioButton2 keeps tab and RadioButton3 forces comma.
    ''' </summary>
    Private Sub ProcessData(ByVal Data() As String)

        Dim Ch As Char = ControlChars.Tab
        Dim CharTabCount As Integer
        Dim CharCommaCount As Integer

        ' Unless CheckBox2 is ticked, new rows are appended to the existing ones, and Analyze then
        ' rescans them all.
        If CheckBox2.Checked Then Clear()

        If RadioButton1.Checked Then
            For LineNum As Integer = 0 To Data.Length - 1
                CharTabCount += CountChar(Data(LineNum), ControlChars.Tab)
                CharCommaCount += CountChar(Data(LineNum), ",")
            Next

            If CharTabCount > CharCommaCount Then
                RadioButton1.Text = "Auto - Tabs Detected"
            ElseIf CharCommaCount > CharTabCount Then
                RadioButton1.Text = "Auto - Commas Detected"
                Ch = ","
            End If

        ElseIf RadioButton2.Checked Then

        ElseIf RadioButton3.Checked Then
            Ch = ","

        End If

        For LineNum As Integer = 0 To Data.Length - 1
            ' Quotes are stripped before splitting, so a quoted field holding the delimiter
            ' splits: "Smith, Co",146.52 gives Smith, " Co" and 146.52.
            Data(LineNum) = Data(LineNum).Replace(Chr(34), String.Empty) ' Replace " characters
            ' Lines that are blank or only whitespace add no row. A line with fewer than nine
            ' fields leaves the remaining cells empty.
            If Data(LineNum).Trim <> String.Empty Then
                Dim TextLine() As String = Data(LineNum).Split(Ch)
                ' Fields fill the columns by index, starting at Col0. Only the first nine are kept,
                ' as the tenth column is the Ignore box.
                DataGridView14.Rows.Add(TextLine.Take(9).ToArray)
            End If
        Next

        ' Rows are added before Analyze, which reads them back from the grid rather than from
        ' Data.
        Analyze()

    End Sub

    ''' <summary>
    ''' Each row is checked left to right against four keyword groups in a fixed order: Frequency,
    ''' then Tone, Text Tag and Modulation. The first matching cell labels its column, and Exit For
    ''' skips the rest of that row. A later row can overwrite an earlier label. For the rows
    ''' "Frequency,Tone" and "146.52,PL 100", only column 0 is labeled, because the tone cell is
    ''' never checked.
    ''' </summary>
    Private Sub Analyze()

        ' Any runtime error skips just the failing statement, and the scan carries on.
        On Error Resume Next

        Dim Results(8) As String
        Dim GridCellValue As String
        Dim GridCellValueCount As Integer

        Results = New String() {String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty}
        GridCellValue = String.Empty : GridCellValueCount = 0

        For Row As Integer = 0 To DataGridView14.Rows.Count - 1
            ' Count - 2 stops before the Ignore column at index 9.
            For Col As Integer = 0 To DataGridView14.Columns.Count - 2
                If DataGridView14(Col, Row).Value IsNot Nothing Then
                    GridCellValue = DataGridView14(Col, Row).Value.ToString.ToUpper.Trim ' use string to check if (Nothing) 
                    If GridCellValue <> String.Empty Then

                        ' A value IsNumericStr accepts that contains a dot, such as 146.52, counts
                        ' as a frequency. A plain number like 100 does not.
                        If GridCellValue.Contains("FREQ.") OrElse _
                           GridCellValue.Contains("FREQS") OrElse _
                           GridCellValue.Contains("FREQUENCY") OrElse _
                           GridCellValue.Contains("FREQUENCIES") OrElse _
                           (IsNumericStr(GridCellValue) AndAlso GridCellValue.Contains(".")) Then
                            Results(Col) = "Frequency"
                            Exit For

                        ElseIf GridCellValue.Contains("DPL") OrElse _
                               GridCellValue.Contains("PL") OrElse _
                               GridCellValue.Contains("CTCSS") OrElse _
                               GridCellValue.Contains("DCS") OrElse _
                               GridCellValue.Contains("CSQ") Then
                            Results(Col) = "Tone"
                            Exit For

                        ElseIf GridCellValue.Contains("ALPHA") OrElse _
                               GridCellValue.Contains("TAG") OrElse _
                               GridCellValue.Contains("NAME") OrElse _
                               GridCellValue.Contains("TEXT") OrElse _
                               GridCellValue.Contains("DESCRIPTION") Then
                            Results(Col) = "Text Tag"
                            Exit For

                        ElseIf GridCellValue.Contains("MODULATION") OrElse _
                               GridCellValue.Contains("MOD") OrElse _
                               GridCellValue.Contains("MODE") OrElse _
                               GridCellValue.Contains("TEXT") Then
                            Results(Col) = "Modulation"
                            Exit For

                        End If
                    End If
                End If
            Next
        Next

        ' Only labeled columns change their combo. Any other column keeps its current choice:
        ' Ignore after Load or Clear, or the user's earlier pick when rows were appended. Setting
        ' Text to one of the item names selects that item.
        For I As Integer = 0 To Results.Length - 1
            If Results(I) <> String.Empty Then
                Select Case I
                    Case 0 : ComboBox1.Text = Results(I)
                    Case 1 : ComboBox2.Text = Results(I)
                    Case 2 : ComboBox3.Text = Results(I)
                    Case 3 : ComboBox4.Text = Results(I)
                    Case 4 : ComboBox5.Text = Results(I)
                    Case 5 : ComboBox6.Text = Results(I)
                    Case 6 : ComboBox7.Text = Results(I)
                    Case 7 : ComboBox8.Text = Results(I)
                    Case 8 : ComboBox9.Text = Results(I)
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Button1's stored state is not reset, so the next toggle continues from its last state.
    ''' </summary>
    Private Sub Clear()
        RadioButton1.Text = "Auto"
        DataGridView14.Rows.Clear()
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0
        ComboBox5.SelectedIndex = 0
        ComboBox6.SelectedIndex = 0
        ComboBox7.SelectedIndex = 0
        ComboBox8.SelectedIndex = 0
        ComboBox9.SelectedIndex = 0
        Label2.Text = CType(Label2.Tag, String())(0)
    End Sub

End Class
