' Loads delimited text from the clipboard into DataGridView18, labels its columns as fields such
' as frequency, tone or channel name, ticks the rows that can be imported, and passes the ticked
' rows to whichever of Main.DynDB_A, DynDB_B, DynDB_C or DynDB_D is open. Load sets TypeData from
' that window and reads the clipboard at once. GetDataAll then calls AnalyzeColumns, which labels
' the columns and calls CheckAll. GetDataFreqs and GetDataFreqLCN use fixed layouts, tracked by
' GridFormat. Column header text is the shared state that CheckAll and ImportData read. Option
' Compare Text makes = and <> string tests ignore case, while Replace, Contains and EndsWith stay
' case-sensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class FrmImportClipboard_A_B_C_D

    ''' <summary>
    ''' Import mode chosen in Load: ConvFreq, TrunkFreq, TrunkTGID or UnitID. AnalyzeColumns and
    ''' CheckAll compare it to decide which key column (Frequency, TGID or Unit ID) makes a row
    ''' importable. TextBox3_KeyUp uses it to choose the Label6 wording.
    ''' </summary>
    Private TypeData As String
    ''' <summary>
    ''' Field separator used by GetDataAll and GetDataFreqLCN. The RadioButton3, RadioButton4 and
    ''' RadioButton5 handlers switch it between tab, comma and TextBox1's text. A new value affects
    ''' only the next clipboard load, not rows already in the grid.
    ''' </summary>
    Private Delimiter As String = vbTab
    ''' <summary>
    ''' Current layout of DataGridView18: 1 from FormatGridAll, 2 from FormatGridFreqLCN, 3 from
    ''' FormatGridFreq. Each GetData method rebuilds the columns only when this value differs from
    ''' its own layout. Repeated loads into the same layout therefore append to the existing rows
    ''' unless CheckBox1 clears them.
    ''' </summary>
    Private GridFormat As Integer
    ''' <summary>
    ''' Set by TextBox3_KeyUp from the starting channel. It is passed to GetEndingChannel_A_D and to
    ''' DynDB_A's Import, so ImportData uses whatever the last key-up computed.
    ''' </summary>
    Private Bank As Integer
    ''' <summary>
    ''' (Bank - 1) * 100 plus the channel's offset inside its bank, computed in TextBox3_KeyUp and
    ''' forwarded to DynDB_A's Import.
    ''' </summary>
    Private startingchanneltrunklist As Integer
    ''' <summary>
    ''' Result of ConvertNumbertoX_Y_Z_2, shown on Label6 as bank, list and item in TrunkTGID mode.
    ''' When it is Nothing, the label is left unchanged.
    ''' </summary>
    Private BankListItem() As Integer
    ''' <summary>
    ''' Filled only when DynDB_C is open. The value Nxdn lets Unit ID cells contain dashes in
    ''' AnalyzeColumns, CheckAll and ImportData.
    ''' </summary>
    Private SystemType As String = String.Empty

    ''' <summary>
    ''' Restores the saved options and chooses TypeData and the field names offered in the ten combo
    ''' boxes from the open DynDB window. The windows are tested in the order A, B, C, D, and the
    ''' first that is open wins. Load then builds the ten-column grid and loads the clipboard. Combo
    ''' items are added before the grid exists, but SelectedIndex is set only after FormatGridAll,
    ''' because setting it runs ComboBoxN_SelectedIndexChanged, which writes to
    ''' DataGridView18.Columns(n) and needs those columns to exist.
    ''' </summary>
    Private Sub FrmImportClipboardAll_Load(sender As Object, e As EventArgs) Handles Me.Load

        LabelFake.Text = String.Empty
        Call Common_PS_RF.SetFormIcon(Me)

        ' Each bit of FrmImportClipboardAllOptions restores one control: 1 and 2 the check boxes,
        ' 4 and 8 RadioButton1 and RadioButton2, and 16, 32 and 64 RadioButton3 to RadioButton5.
        ' Example: a stored 37 (1 + 4 + 32) ticks CheckBox1, RadioButton1 and RadioButton4, and
        ' the RadioButton4 handler then sets a comma delimiter.
        If (Main.FrmImportClipboardAllOptions And 1) <> 0 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        If (Main.FrmImportClipboardAllOptions And 2) <> 0 Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        If (Main.FrmImportClipboardAllOptions And 4) <> 0 Then
            RadioButton1.Checked = True
        Else
            RadioButton1.Checked = False
        End If
        If (Main.FrmImportClipboardAllOptions And 8) <> 0 Then
            RadioButton2.Checked = True
        Else
            RadioButton2.Checked = False
        End If
        If (Main.FrmImportClipboardAllOptions And 16) <> 0 Then
            RadioButton3.Checked = True
        Else
            RadioButton3.Checked = False
        End If
        If (Main.FrmImportClipboardAllOptions And 32) <> 0 Then
            RadioButton4.Checked = True
        Else
            RadioButton4.Checked = False
        End If
        If (Main.FrmImportClipboardAllOptions And 64) <> 0 Then
            RadioButton5.Checked = True
        Else
            RadioButton5.Checked = False
        End If
        ' Assigned after the radio buttons. When RadioButton5 is restored, its handler has already
        ' enabled TextBox1, so TextBox2_TextChanged copies this restored text into Delimiter.
        TextBox1.Text = Main.FrmImportClipboardAllDelimiter

        Dim Master_BL As String = String.Empty
        Dim splitTag() As String
        Dim TagExtended() As String = Nothing

        ' For DynDB_A the selected tab decides the mode: TabPage24 means talkgroup import, and any
        ' other tab means conventional frequencies. Button5 and Button6 load frequency-only
        ' layouts, so they are disabled in TGID mode. The starting-channel box is shown only for
        ' DynDB_A and DynDB_D, the two windows whose Import receives a starting channel.
        If Main.DynDB_A IsNot Nothing Then
            If Main.DynDB_A.TabControl2.SelectedTab.Name = "TabPage24" Then
                TypeData = "TrunkTGID"
                TagExtended = {"Ignore", "TGID", "Chan. Name"}
                Button5.Enabled = False
                Button6.Enabled = False
                Label6.Text = "1 To 1100"
            Else
                TypeData = "ConvFreq"
                TagExtended = {"Ignore", "Frequency", "Tone", "Mod.", "Chan. Name"}
                Button5.Enabled = True
                Button6.Enabled = True
            End If
            Label7.Text = "Starting Channel 1 To " & Main.MaxChannels
            ' Limits typing to as many digits as MaxChannels has; a MaxChannels of 1100 allows
            ' four digits.
            TextBox3.MaxLength = Main.MaxChannels.ToString.Length
            TextBox3.Text = "1"
            ' Runs the key-up logic once so that Bank, startingchanneltrunklist and Label6 match
            ' the default starting channel of 1 before anything is typed. The handler ignores both
            ' of its arguments, so passing Nothing is harmless.
            Call TextBox3_KeyUp(Nothing, Nothing)
            Label7.Visible = True
            Label6.Visible = True
            TextBox3.Visible = True
        ElseIf Main.DynDB_B IsNot Nothing Then

            ' The comma-separated descriptor is read from a level-1 node, or from the parent of a
            ' level-2 node. At any other level Master_BL stays empty, X(0) is empty, and the
            ' conventional branch is taken.
            If Main.DynDB_B.TreeView101.SelectedNode.Level = 1 Then
                Master_BL = Main.DynDB_B.TreeView101.SelectedNode.Tag.ToString
            ElseIf Main.DynDB_B.TreeView101.SelectedNode.Level = 2 Then
                Master_BL = Main.DynDB_B.TreeView101.SelectedNode.Parent.Tag.ToString
            End If
            Dim X() As String = Master_BL.Split(",")

            ' A first field of SIF selects trunked frequency import. GIN with T as the third field
            ' selects talkgroup import, and anything else falls back to conventional. Under Option
            ' Compare Text these matches ignore case.
            If X(0) = "SIF" Then
                TypeData = "TrunkFreq"
                TagExtended = {"Ignore", "Frequency", "LCN"}
                Button5.Enabled = True
                Button6.Enabled = True
            ElseIf X(0) = "GIN" AndAlso X(2) = "T" Then
                TypeData = "TrunkTGID"
                TagExtended = {"Ignore", "TGID", "Chan. Name"}
                Button5.Enabled = False
                Button6.Enabled = False
            Else
                TypeData = "ConvFreq"
                TagExtended = {"Ignore", "Frequency", "Tone", "Mod.", "Chan. Name"}
                Button5.Enabled = True
                Button6.Enabled = True
            End If
            Label7.Visible = False
            Label6.Visible = False
            TextBox3.Visible = False

        ElseIf Main.DynDB_C IsNot Nothing Then

            ' DynDB_C keeps its descriptor on level-2 nodes, or on the parent of a level-3 node,
            ' and it is split on tabs and line breaks. The first field picks one of four modes,
            ' each offering its own extra fields such as TDMA Slot or Color Code. An unmatched
            ' first field leaves TagExtended as Nothing, and the fallback below then turns it into
            ' conventional mode.
            If Main.DynDB_C.TreeView101.SelectedNode.Level = 2 Then
                Master_BL = Main.DynDB_C.TreeView101.SelectedNode.Tag.ToString
            ElseIf Main.DynDB_C.TreeView101.SelectedNode.Level = 3 Then
                Master_BL = Main.DynDB_C.TreeView101.SelectedNode.Parent.Tag.ToString
            End If

            splitTag = Master_BL.Split({vbTab, vbCrLf}, StringSplitOptions.None)

            Select Case splitTag(0)
                Case "C-Group"
                    TypeData = "ConvFreq"
                    TagExtended = {"Ignore", "Frequency", "Tone", "Mod.", "Chan. Name", "Service Type"}
                    Button5.Enabled = True
                    Button6.Enabled = True
                Case "T-Group"
                    TypeData = "TrunkTGID"
                    TagExtended = {"Ignore", "TGID", "Chan. Name", "TDMA Slot", "Service Type"}
                    Button5.Enabled = False
                    Button6.Enabled = False
                Case "Site"
                    TypeData = "TrunkFreq"
                    TagExtended = {"Ignore", "Frequency", "LCN", "Color Code", "RAN / Area"}
                    Button5.Enabled = True
                    Button6.Enabled = True
                Case "UnitID"
                    TypeData = "UnitID"
                    TagExtended = {"Ignore", "Unit ID", "Chan. Name"}
                    Button5.Enabled = False
                    Button6.Enabled = False
            End Select

            Label7.Visible = False
            Label6.Visible = False
            TextBox3.Visible = False

            ' Looked up for the selected node. This form only compares it with Nxdn.
            SystemType = Main.DynDB_C.GetSystemType_C(Main.DynDB_C.TreeView101.SelectedNode)

        ElseIf Main.DynDB_D IsNot Nothing Then

            TypeData = "ConvFreq"
            TagExtended = {"Ignore", "Frequency", "Tone", "Mod.", "Chan. Name"}
            Button5.Enabled = True
            Button6.Enabled = True

            Label7.Text = "Starting Channel 1 To " & Main.MaxChannels
            TextBox3.MaxLength = Main.MaxChannels.ToString.Length
            TextBox3.Text = "1"
            Call TextBox3_KeyUp(Nothing, Nothing)
            Label7.Visible = True
            Label6.Visible = True
            TextBox3.Visible = True

        End If

        ' Fallback when no DynDB window is open or DynDB_C's descriptor matched no case, so the
        ' combo boxes always receive a field list.
        If TagExtended Is Nothing Then
            TypeData = "ConvFreq"
            TagExtended = {"Ignore", "Frequency", "Tone", "Mod.", "Chan. Name"}
            Button5.Enabled = True
            Button6.Enabled = True
        End If

        ' The radio labels show the name-length limit that ImportData applies to Chan. Name
        ' values.
        RadioButton1.Text = "Use Last " & Main.MaxTextLength & " Characters When Importing"
        RadioButton2.Text = "Use First " & Main.MaxTextLength & " Characters When Importing"

        ComboBox1.Items.AddRange(TagExtended)
        ComboBox2.Items.AddRange(TagExtended)
        ComboBox3.Items.AddRange(TagExtended)
        ComboBox4.Items.AddRange(TagExtended)
        ComboBox5.Items.AddRange(TagExtended)
        ComboBox6.Items.AddRange(TagExtended)
        ComboBox7.Items.AddRange(TagExtended)
        ComboBox8.Items.AddRange(TagExtended)
        ComboBox9.Items.AddRange(TagExtended)
        ComboBox10.Items.AddRange(TagExtended)

        ' Builds the columns before the SelectedIndex assignments below, since each index change
        ' renames a grid column header.
        Call FormatGridAll()

        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0
        ComboBox5.SelectedIndex = 0
        ComboBox6.SelectedIndex = 0
        ComboBox7.SelectedIndex = 0
        ComboBox8.SelectedIndex = 0
        ComboBox9.SelectedIndex = 0
        ComboBox10.SelectedIndex = 0

        ' Loads the clipboard immediately, which also runs AnalyzeColumns and CheckAll.
        Call GetDataAll()

    End Sub

    ''' <summary>
    ''' Packs the same bits that Load reads back into FrmImportClipboardAllOptions and saves the
    ''' custom delimiter text, so the next opening of the form starts with these settings. Example:
    ''' CheckBox2 and RadioButton3 checked give 2 Or 16 = 18.
    ''' </summary>
    Private Sub FrmImportClipboardAll_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Main.FrmImportClipboardAllOptions = CInt(IIf(CheckBox1.Checked, 1, 0)) Or
            CInt(IIf(CheckBox2.Checked, 2, 0)) Or
            CInt(IIf(RadioButton1.Checked, 4, 0)) Or
            CInt(IIf(RadioButton2.Checked, 8, 0)) Or
            CInt(IIf(RadioButton3.Checked, 16, 0)) Or
            CInt(IIf(RadioButton4.Checked, 32, 0)) Or
            CInt(IIf(RadioButton5.Checked, 64, 0))

        Main.FrmImportClipboardAllDelimiter = TextBox1.Text

    End Sub

    ''' <summary>
    ''' Generic layout: an Import check-box column plus ten text columns whose headers start as
    ''' Ignore. Column n is later renamed by ComboBox n, which is why this layout shows the combos
    ''' and the other two layouts hide them. AnalyzeColumns keeps ten-entry arrays, one entry per
    ''' text column here.
    ''' </summary>
    Private Sub FormatGridAll()

        Dim column0Text As New DMDataGridViewCheckBoxColumn
        Dim column1Text As New DataGridViewTextBoxColumn
        Dim column2Text As New DataGridViewTextBoxColumn
        Dim column3Text As New DataGridViewTextBoxColumn
        Dim column4Text As New DataGridViewTextBoxColumn
        Dim column5Text As New DataGridViewTextBoxColumn
        Dim column6Text As New DataGridViewTextBoxColumn
        Dim column7Text As New DataGridViewTextBoxColumn
        Dim column8Text As New DataGridViewTextBoxColumn
        Dim column9Text As New DataGridViewTextBoxColumn
        Dim column10Text As New DataGridViewTextBoxColumn
        Dim ColumnWidth As Integer = 90

        ' Lets GetDataAll skip this rebuild when the grid already has this layout.
        GridFormat = 1

        ComboBox1.Visible = True
        ComboBox2.Visible = True
        ComboBox3.Visible = True
        ComboBox4.Visible = True
        ComboBox5.Visible = True
        ComboBox6.Visible = True
        ComboBox7.Visible = True
        ComboBox8.Visible = True
        ComboBox9.Visible = True
        ComboBox10.Visible = True

        DataGridView18.Columns.Clear()
        DataGridView18.AutoGenerateColumns = False
        If DataGridView18.Columns.Count > 0 Then DataGridView18.AutoResizeColumnHeadersHeight() ' Mono refuses it on a grid without columns
        DataGridView18.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

        column0Text.Name = "Column0"
        column0Text.HeaderText = "Import"
        column0Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        column0Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column0Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column0Text.Width = 51

        column1Text.Name = "Column1"
        column1Text.HeaderText = "Ignore"
        column1Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column1Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column1Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column1Text.Width = ColumnWidth

        column2Text.Name = "Column2"
        column2Text.HeaderText = "Ignore"
        column2Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column2Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column2Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column2Text.Width = ColumnWidth

        column3Text.Name = "Column3"
        column3Text.HeaderText = "Ignore"
        column3Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column3Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column3Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column3Text.Width = ColumnWidth

        column4Text.Name = "Column4"
        column4Text.HeaderText = "Ignore"
        column4Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column4Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column4Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column4Text.Width = ColumnWidth

        column5Text.Name = "Column5"
        column5Text.HeaderText = "Ignore"
        column5Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column5Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column5Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column5Text.Width = ColumnWidth

        column6Text.Name = "Column6"
        column6Text.HeaderText = "Ignore"
        column6Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column6Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column6Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column6Text.Width = ColumnWidth

        column7Text.Name = "Column7"
        column7Text.HeaderText = "Ignore"
        column7Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column7Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column7Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column7Text.Width = ColumnWidth

        column8Text.Name = "Column8"
        column8Text.HeaderText = "Ignore"
        column8Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column8Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column8Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column8Text.Width = ColumnWidth

        column9Text.Name = "Column9"
        column9Text.HeaderText = "Ignore"
        column9Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column9Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column9Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column9Text.Width = ColumnWidth

        column10Text.Name = "Column10"
        column10Text.HeaderText = "Ignore"
        column10Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column10Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column10Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column10Text.Width = ColumnWidth

        DataGridView18.Columns.Add(column0Text)
        DataGridView18.Columns.Add(column1Text)
        DataGridView18.Columns.Add(column2Text)
        DataGridView18.Columns.Add(column3Text)
        DataGridView18.Columns.Add(column4Text)
        DataGridView18.Columns.Add(column5Text)
        DataGridView18.Columns.Add(column6Text)
        DataGridView18.Columns.Add(column7Text)
        DataGridView18.Columns.Add(column8Text)
        DataGridView18.Columns.Add(column9Text)
        DataGridView18.Columns.Add(column10Text)

    End Sub

    ''' <summary>
    ''' Fixed layout for GetDataFreqLCN: Import, Frequency, LCN, Color Code and a Control Channel
    ''' check box. The headers are fixed, so the combos are hidden. ImportData finds Frequency, LCN
    ''' and Color Code by these header names; Control Channel has no case there and is not imported.
    ''' </summary>
    Private Sub FormatGridFreqLCN()

        Dim column0Text As New DMDataGridViewCheckBoxColumn
        Dim column1Text As New DataGridViewTextBoxColumn
        Dim column2Text As New DataGridViewTextBoxColumn
        Dim column3Text As New DataGridViewTextBoxColumn
        Dim column4Text As New DMDataGridViewCheckBoxColumn

        GridFormat = 2

        ComboBox1.Visible = False
        ComboBox2.Visible = False
        ComboBox3.Visible = False
        ComboBox4.Visible = False
        ComboBox5.Visible = False
        ComboBox6.Visible = False
        ComboBox7.Visible = False
        ComboBox8.Visible = False
        ComboBox9.Visible = False
        ComboBox10.Visible = False

        DataGridView18.Columns.Clear()
        DataGridView18.AutoGenerateColumns = False
        If DataGridView18.Columns.Count > 0 Then DataGridView18.AutoResizeColumnHeadersHeight() ' Mono refuses it on a grid without columns
        DataGridView18.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

        column0Text.Name = "Column0"
        column0Text.HeaderText = "Import"
        column0Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        column0Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column0Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column0Text.Width = 51

        column1Text.Name = "Column1"
        column1Text.HeaderText = "Frequency"
        column1Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column1Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column1Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column1Text.Width = 73

        column2Text.Name = "Column2"
        column2Text.HeaderText = "LCN"
        column2Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column2Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column2Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column2Text.Width = 73

        column3Text.Name = "Column3"
        column3Text.HeaderText = "Color Code"
        column3Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column3Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column3Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column3Text.Width = 100

        column4Text.Name = "Column4"
        column4Text.HeaderText = "Control Channel"
        column4Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column4Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column4Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column4Text.Width = 100
        ' Read-only and shaded, so the control-channel flag found while parsing is shown but
        ' cannot be edited. In dark mode the text is forced black to stay readable on the light
        ' shade.
        column4Text.ReadOnly = True
        column4Text.DefaultCellStyle.BackColor = Color.FromArgb(215, 228, 242)
        If Main.IsDarkMode Then
            column4Text.DefaultCellStyle.ForeColor = Color.Black
        End If

        DataGridView18.Columns.Add(column0Text)
        DataGridView18.Columns.Add(column1Text)
        DataGridView18.Columns.Add(column2Text)
        DataGridView18.Columns.Add(column3Text)
        DataGridView18.Columns.Add(column4Text)

    End Sub

    ''' <summary>
    ''' Two-column layout for GetDataFreqs: the Import box and a Frequency column, which is the only
    ''' header ImportData will find in this mode.
    ''' </summary>
    Private Sub FormatGridFreq()

        Dim column0Text As New DMDataGridViewCheckBoxColumn
        Dim column1Text As New DataGridViewTextBoxColumn

        GridFormat = 3

        ComboBox1.Visible = False
        ComboBox2.Visible = False
        ComboBox3.Visible = False
        ComboBox4.Visible = False
        ComboBox5.Visible = False
        ComboBox6.Visible = False
        ComboBox7.Visible = False
        ComboBox8.Visible = False
        ComboBox9.Visible = False
        ComboBox10.Visible = False

        DataGridView18.Columns.Clear()
        DataGridView18.AutoGenerateColumns = False
        If DataGridView18.Columns.Count > 0 Then DataGridView18.AutoResizeColumnHeadersHeight() ' Mono refuses it on a grid without columns
        DataGridView18.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

        column0Text.Name = "Column0"
        column0Text.HeaderText = "Import"
        column0Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        column0Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column0Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column0Text.Width = 51

        column1Text.Name = "Column1"
        column1Text.HeaderText = "Frequency"
        column1Text.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        column1Text.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        column1Text.SortMode = DataGridViewColumnSortMode.NotSortable
        column1Text.Width = 73

        DataGridView18.Columns.Add(column0Text)
        DataGridView18.Columns.Add(column1Text)

    End Sub

#Region "Buttons"

    ''' <summary>
    ''' Button1 re-runs the automatic ticking. CheckAll only ticks rows whose labelled key column
    ''' validates, so rows that fail validation stay unticked.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call CheckAll()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call UncheckAll()
    End Sub

    ''' <summary>
    ''' Removes the loaded rows but keeps the current columns and GridFormat.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DataGridView18.Rows.Clear()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Call GetDataAll()
    End Sub

    ''' <summary>
    ''' Button5 and Button6 switch to the frequency-only and frequency/LCN layouts. Load disables
    ''' both in TGID and Unit ID modes.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Call GetDataFreqs()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Call GetDataFreqLCN()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Call ImportData()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws a step digit at the left edge of the button, in blue or, in dark mode, the highlight
    ''' colour. Vertical centring example: a button 40 high with a font 14 high puts the text at y =
    ''' 20 - 7 = 13. Button5 and Button6 draw at a fixed 3,3 instead. Using disposes the brush after
    ''' each paint.
    ''' </summary>
    Private Sub Button4_Paint(sender As Object, e As PaintEventArgs) Handles Button4.Paint
        Using br As New SolidBrush(If(Not Main.IsDarkMode, Color.Blue, DMColors.Button_Lable_Highlight))
            e.Graphics.DrawString("1", Button4.Font, br, New Point(3, CInt(Button4.Height / 2) - CInt(Button4.Font.Height / 2)))
        End Using
    End Sub

    Private Sub Button5_Paint(sender As Object, e As PaintEventArgs) Handles Button5.Paint
        Using br As New SolidBrush(If(Not Main.IsDarkMode, Color.Blue, DMColors.Button_Lable_Highlight))
            e.Graphics.DrawString("1", Button5.Font, br, New Point(3, 3))
        End Using
    End Sub

    Private Sub Button6_Paint(sender As Object, e As PaintEventArgs) Handles Button6.Paint
        Using br As New SolidBrush(If(Not Main.IsDarkMode, Color.Blue, DMColors.Button_Lable_Highlight))
            e.Graphics.DrawString("1", Button6.Font, br, New Point(3, 3))
        End Using
    End Sub

    Private Sub Button7_Paint(sender As Object, e As PaintEventArgs) Handles Button7.Paint
        Using br As New SolidBrush(If(Not Main.IsDarkMode, Color.Blue, DMColors.Button_Lable_Highlight))
            e.Graphics.DrawString("2", Button7.Font, br, New Point(3, CInt(Button7.Height / 2) - CInt(Button7.Font.Height / 2)))
        End Using
    End Sub

    Private Sub Button8_Paint(sender As Object, e As PaintEventArgs) Handles Button8.Paint
        Using br As New SolidBrush(If(Not Main.IsDarkMode, Color.Blue, DMColors.Button_Lable_Highlight))
            e.Graphics.DrawString("3", Button8.Font, br, New Point(3, CInt(Button8.Height / 2) - CInt(Button8.Font.Height / 2)))
        End Using
    End Sub

#End Region

#Region "RadioButtons"

    ''' <summary>
    ''' Though named for RadioButton1, this handler is wired to RadioButton3 and selects a tab
    ''' delimiter. The next two are wired to RadioButton4 (comma) and RadioButton5 (custom text).
    ''' TextBox1 is editable only in the custom case.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        Delimiter = vbTab
        TextBox1.Enabled = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        Delimiter = ","
        TextBox1.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies the text present at the moment the option changes. Later edits arrive through
    ''' TextBox2_TextChanged.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        Delimiter = TextBox1.Text
        TextBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' Wired to TextBox1 despite its name. The Enabled test stops typing from overriding a tab or
    ''' comma choice, since TextBox1 is disabled for those.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Enabled Then
            Delimiter = TextBox1.Text
        End If
    End Sub

#End Region 'RadioButtons

#Region "ComboBoxes"

    ''' <summary>
    ''' Each ComboBoxN renames grid column N to the field chosen for it; CheckAll and ImportData
    ''' recognise fields only by these headers. These handlers index columns 1 to 10, which exist
    ''' only in the FormatGridAll layout.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        DataGridView18.Columns(1).HeaderText = ComboBox1.Text
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        DataGridView18.Columns(2).HeaderText = ComboBox2.Text
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        DataGridView18.Columns(3).HeaderText = ComboBox3.Text
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        DataGridView18.Columns(4).HeaderText = ComboBox4.Text
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        DataGridView18.Columns(5).HeaderText = ComboBox5.Text
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        DataGridView18.Columns(6).HeaderText = ComboBox6.Text
    End Sub

    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged
        DataGridView18.Columns(7).HeaderText = ComboBox7.Text
    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
        DataGridView18.Columns(8).HeaderText = ComboBox8.Text
    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged
        DataGridView18.Columns(9).HeaderText = ComboBox9.Text
    End Sub

    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged
        DataGridView18.Columns(10).HeaderText = ComboBox10.Text
    End Sub

    ''' <summary>
    ''' When a drop-down closes, any other combo already showing the same field is reset to Ignore,
    ''' so each field maps to at most one column; choosing Ignore clears nothing else. The combo's
    ''' number is taken from its name to find its column, for example ComboBox10 gives column 10.
    ''' CheckAll then re-ticks every row under the new labels, which also discards manual ticks.
    ''' </summary>
    Private Sub ComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox1.DropDownClosed,
                                                                                  ComboBox2.DropDownClosed,
                                                                                  ComboBox3.DropDownClosed,
                                                                                  ComboBox4.DropDownClosed,
                                                                                  ComboBox5.DropDownClosed,
                                                                                  ComboBox6.DropDownClosed,
                                                                                  ComboBox7.DropDownClosed,
                                                                                  ComboBox8.DropDownClosed,
                                                                                  ComboBox9.DropDownClosed,
                                                                                  ComboBox10.DropDownClosed
        Dim SelectedCombo As ComboBox = DirectCast(sender, ComboBox)
        ' Under Option Compare Text, this Ignore test and the equality tests below ignore case.
        If SelectedCombo.Text <> "Ignore" Then
            If SelectedCombo.Name <> "ComboBox1" Then
                If ComboBox1.Text = SelectedCombo.Text Then
                    ComboBox1.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox2" Then
                If ComboBox2.Text = SelectedCombo.Text Then
                    ComboBox2.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox3" Then
                If ComboBox3.Text = SelectedCombo.Text Then
                    ComboBox3.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox4" Then
                If ComboBox4.Text = SelectedCombo.Text Then
                    ComboBox4.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox5" Then
                If ComboBox5.Text = SelectedCombo.Text Then
                    ComboBox5.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox6" Then
                If ComboBox6.Text = SelectedCombo.Text Then
                    ComboBox6.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox7" Then
                If ComboBox7.Text = SelectedCombo.Text Then
                    ComboBox7.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox8" Then
                If ComboBox8.Text = SelectedCombo.Text Then
                    ComboBox8.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox9" Then
                If ComboBox9.Text = SelectedCombo.Text Then
                    ComboBox9.Text = "Ignore"
                End If
            End If
            If SelectedCombo.Name <> "ComboBox10" Then
                If ComboBox10.Text = SelectedCombo.Text Then
                    ComboBox10.Text = "Ignore"
                End If
            End If
        End If
        DataGridView18.Columns(CInt(SelectedCombo.Name.Replace("ComboBox", String.Empty))).HeaderText = SelectedCombo.Text
        Call CheckAll()
    End Sub

#End Region

    ''' <summary>
    ''' Reads clipboard text into the generic layout. Each non-blank line becomes a row, split on
    ''' Delimiter, with every field trimmed and shifted one column right. Example with a tab
    ''' delimiter: a line holding 155.340, a tab and Fire fills column 1 with 155.340 and column 2
    ''' with Fire. Rows are appended unless CheckBox1 clears the grid first. AnalyzeColumns then
    ''' relabels the columns from all rows in the grid, including older appended ones.
    ''' </summary>
    Private Sub GetDataAll()

        ' Any runtime error moves on to the next statement, so a failing clipboard call or row
        ' still reaches the cursor reset at the end.
        On Error Resume Next
        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        If GridFormat <> 1 Then
            FormatGridAll()
        End If

        Dim clipBoardData As IDataObject = Clipboard.GetDataObject
        If CheckBox1.Checked Then
            DataGridView18.Rows.Clear()
        End If

        If clipBoardData.GetDataPresent(DataFormats.Text) Then

            Dim content As String = CStr(clipBoardData.GetData(DataFormats.Text))

            If CheckBox2.Checked Then
                ' Removes every double quote before splitting. A quoted field that contains the
                ' delimiter is still split at that delimiter.
                content = content.Replace("""", String.Empty)
            End If

            ' CRLF is listed first so a Windows line ending counts as one break rather than two.
            ' Any blank lines that remain are skipped by the test below.
            Dim lines() As String = content.Split({vbCrLf, vbCr, vbLf}, StringSplitOptions.None)

            For Each line As String In lines

                If line?.Trim <> String.Empty Then

                    Dim cells() As String = line.Split({Delimiter}, StringSplitOptions.None)

                    For i As Integer = 0 To cells.Length - 1
                        cells(i) = cells(i).Trim
                    Next

                    ' One extra slot at index 0 leaves the Import check box empty until CheckAll
                    ' sets it.
                    Dim items(cells.Length) As String

                    For i As Integer = 0 To cells.Length - 1
                        items(i + 1) = cells(i)
                    Next

                    DataGridView18.Rows.Add(items)

                End If

            Next

        End If

        ' Runs even when the clipboard held no text, so the labels are recomputed over whatever
        ' rows remain.
        Call AnalyzeColumns()

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Builds Frequency, LCN, Color Code and Control Channel rows. Each delimited cell of each line
    ''' is parsed on its own and split on spaces. Each token is classed as a frequency if
    ''' IsFrequency accepts it; otherwise as an LCN if it is a whole number below 4097; otherwise as
    ''' a colour code if it has the (CC n) form. A later token of the same kind overwrites an
    ''' earlier one. A cell adds a ticked row only when a frequency was found.
    ''' </summary>
    Private Sub GetDataFreqLCN()

        On Error Resume Next
        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        If GridFormat <> 2 Then
            FormatGridFreqLCN()
        End If

        Dim clipBoardData As IDataObject = Clipboard.GetDataObject
        If CheckBox1.Checked Then
            DataGridView18.Rows.Clear()
        End If

        If clipBoardData.GetDataPresent(DataFormats.Text) Then

            Dim content As String = CStr(clipBoardData.GetData(DataFormats.Text))

            If CheckBox2.Checked Then
                content = content.Replace("""", String.Empty)
            End If

            ' CRLF is collapsed to CR before splitting on CR, so text with bare LF line endings
            ' stays as one line here. Blank lines yield no frequency and add nothing.
            Dim lines() As String = content.Replace(vbCrLf, vbCr).Split(vbCr)

            For Each line As String In lines

                Dim cells() As String = line.Split({Delimiter}, StringSplitOptions.None)

                For column As Integer = 0 To cells.Length - 1

                    Dim strFreq As String = String.Empty
                    Dim strLCN As String = String.Empty
                    Dim strColor As String = String.Empty
                    Dim strControl As Boolean = False
                    Dim strArray() As String

                    ' Joining "(CC " into "(CC" keeps a colour code in a single token. Example:
                    ' "851.0125 12 (CC 3) c" becomes "851.0125 12 (CC3) c". The trailing c sets
                    ' the control flag and is cut, leaving 851.0125, 12 and (CC3), which give the
                    ' frequency (if IsFrequency accepts it), LCN 12 and colour code 3.
                    cells(column) = cells(column).Replace("(CC ", "(CC").Trim

                    ' EndsWith is case-sensitive, so only a lowercase c or a marks a control
                    ' channel.
                    If cells(column).EndsWith("c") OrElse cells(column).EndsWith("a") Then
                        strControl = True
                        cells(column) = cells(column).Remove(cells(column).Length - 1).Trim
                    End If

                    strArray = cells(column).Split(" "c)

                    For Each value As String In strArray
                        If IsFrequency(value) Then
                            strFreq = value
                        Else
                            If CountChar(value, ".") = 0 AndAlso IsNumericStr(value) AndAlso CInt(value) < 4097 Then
                                strLCN = value
                            Else
                                If value.StartsWith("(CC") Then
                                    value = value.Replace("(CC", String.Empty).Replace(")", String.Empty)
                                    If IsNumericStr(value) Then
                                        strColor = value
                                    End If
                                End If
                            End If

                        End If

                    Next

                    If strFreq <> String.Empty Then
                        ' The frequency goes through FormatFreq4 before display, while LCN and
                        ' colour code may be empty.
                        DataGridView18.Rows.Add(True, FormatFreq4(strFreq), strLCN, strColor, strControl)
                    End If

                Next

            Next

        End If

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Pulls every number out of the clipboard, ignoring the delimiter, the line layout and
    ''' CheckBox2. Regex.Split cuts on any run of characters other than digits and periods, so
    ''' quotes, letters and spaces all act as separators. An eight-digit token without a period goes
    ''' through FormatFreq and is kept only if the result is from 25 to 1300. Any other token must
    ''' pass IsFrequency and be longer than two characters, which drops numbers such as 12. Each
    ''' kept value becomes a ticked row.
    ''' </summary>
    Private Sub GetDataFreqs()

        On Error Resume Next
        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        If GridFormat <> 3 Then
            FormatGridFreq()
        End If

        Dim clipBoardData As IDataObject = Clipboard.GetDataObject
        If CheckBox1.Checked Then
            DataGridView18.Rows.Clear()
        End If

        If clipBoardData.GetDataPresent(DataFormats.Text) Then

            Dim content As String = CStr(clipBoardData.GetData(DataFormats.Text))

            Dim lines() As String = Regex.Split(content, "[^0-9\.]+")

            For Each line As String In lines
                Dim Freq As Single
                If CountChar(line, ".") = 0 AndAlso line.Length = 8 Then
                    Freq = CSng(FormatFreq(line))
                    If Freq >= 25 AndAlso Freq <= 1300 Then
                        DataGridView18.Rows.Add(True, FormatFreq(line))
                    End If
                Else
                    If IsFrequency(line) AndAlso line.Length > 2 Then
                        DataGridView18.Rows.Add(True, FormatFreq4(line))
                    End If
                End If
            Next

        End If

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Guesses a field for each generic column by scoring every cell. Index i - 1 of each array
    ''' counts the hits for grid column i. A cell passing the frequency, tone, modulation, RAN/area,
    ''' TGID, unit-ID or service-type test adds 1 to that field's count. Chan. Name instead adds the
    ''' cell's text length, so the column with the most text scores highest. All combos are reset to
    ''' Ignore first, and then the best column for each field is labelled.
    ''' </summary>
    Private Sub AnalyzeColumns()

        Dim Frequency_Values(9) As Integer
        Dim TGID_Values(9) As Integer
        Dim Tone_Values(9) As Integer
        Dim RAN_Area_Values(9) As Integer
        Dim Mod_Values(9) As Integer
        Dim CName_Values(9) As Integer
        Dim UnitID_Values(9) As Integer
        Dim ServiceType_Values(9) As Integer

        ComboBox1.Text = "Ignore"
        ComboBox2.Text = "Ignore"
        ComboBox3.Text = "Ignore"
        ComboBox4.Text = "Ignore"
        ComboBox5.Text = "Ignore"
        ComboBox6.Text = "Ignore"
        ComboBox7.Text = "Ignore"
        ComboBox8.Text = "Ignore"
        ComboBox9.Text = "Ignore"
        ComboBox10.Text = "Ignore"

        For Each row As DataGridViewRow In DataGridView18.Rows
            For i As Integer = 1 To DataGridView18.ColumnCount - 1
                Dim FieldContents As String
                If row.Cells(i).Value IsNot Nothing Then
                    ' Cells are upper-cased so the tests below match upper-case keywords. For the
                    ' frequency test the words FREQUENCY and OUTPUT and every C and A are removed
                    ' first, so 154.4300C is tested as 154.4300.
                    FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                Else
                    FieldContents = String.Empty
                End If
                'Frequency
                If ValidateFrequency(FieldContents.Replace("FREQUENCY", String.Empty).Replace("OUTPUT", String.Empty).Replace("C", String.Empty).Replace("A", String.Empty).Trim) Then Frequency_Values(i - 1) += 1
                'Tone
                If ValidateTone(FieldContents) Then Tone_Values(i - 1) += 1
                'Mod
                If FieldContents = "AM" OrElse
                    FieldContents = "FM" OrElse
                    FieldContents = "NFM" OrElse
                    FieldContents = "WFM" OrElse
                    FieldContents = "FMB" OrElse
                    FieldContents = "FMN" OrElse
                    FieldContents = "FMW" Then
                    ' FMN and FMW count as modulation here too; ImportData maps them to NFM and
                    ' WFM.
                    Mod_Values(i - 1) += 1
                End If
                'RAN / Area
                If FieldContents.Contains("RAN") OrElse FieldContents.Contains("AREA") Then
                    RAN_Area_Values(i - 1) += 1
                End If
                'TGID
                If FieldContents.Contains("TGID") OrElse
                    FieldContents.Contains("DEC") OrElse
                    FieldContents.Contains("HEX") OrElse
                    FieldContents.Contains("AFS") OrElse
                     IsNumericHexStrDashi(FieldContents) Then
                    ' DEC counts towards choosing the TGID column here, but CheckAll refuses to
                    ' tick a row whose TGID cell contains DEC.
                    TGID_Values(i - 1) += 1
                End If
                'Unit ID
                If SystemType = "Nxdn" Then
                    ' For Nxdn systems unit IDs may contain dashes, so IsNumericDashStr replaces
                    ' IsNumericStr. A period always disqualifies the cell.
                    If CountChar(FieldContents, ".") = 0 AndAlso IsNumericDashStr(FieldContents) Then
                        UnitID_Values(i - 1) += 1
                    End If
                Else
                    If CountChar(FieldContents, ".") = 0 AndAlso IsNumericStr(FieldContents) Then
                        UnitID_Values(i - 1) += 1
                    End If
                End If
                'Chan. Name
                CName_Values(i - 1) += FieldContents.Length
                'Service Type
                If FindValueByValueInList(ServiceCodes(), FieldContents) <> String.Empty Then
                    ' The lookup uses the upper-cased text, while ImportData passes the Service
                    ' Type cell with its original case.
                    ServiceType_Values(i - 1) += 1
                End If
            Next
        Next

        Dim maxValue As Integer = 0
        Dim currentValue As Integer = 0
        Dim maxIndex As Integer

        ' Scanning from column 10 down to column 1 and updating maxIndex on equality as well
        ' leaves maxIndex on the leftmost of tied columns. Example: name scores 0, 40, 40 and
        ' zeros elsewhere give maxValue 40 and maxIndex 1, so ComboBox2 is labelled. A maxValue of
        ' 0 means no column scored, and nothing is labelled.
        For i As Integer = 9 To 0 Step -1
            currentValue = CName_Values(i)
            If currentValue > maxValue Then
                maxValue = currentValue
            End If
            If maxValue = currentValue Then maxIndex = i
        Next

        If maxValue > 0 Then
            Select Case maxIndex
                Case 0
                    ComboBox1.Text = "Chan. Name"
                Case 1
                    ComboBox2.Text = "Chan. Name"
                Case 2
                    ComboBox3.Text = "Chan. Name"
                Case 3
                    ComboBox4.Text = "Chan. Name"
                Case 4
                    ComboBox5.Text = "Chan. Name"
                Case 5
                    ComboBox6.Text = "Chan. Name"
                Case 6
                    ComboBox7.Text = "Chan. Name"
                Case 7
                    ComboBox8.Text = "Chan. Name"
                Case 8
                    ComboBox9.Text = "Chan. Name"
                Case 9
                    ComboBox10.Text = "Chan. Name"
            End Select
        End If

        ' Labels are placed in the order Chan. Name, Mod., Tone, Service Type, then the key field,
        ' then RAN / Area. A later label landing on the same column replaces an earlier one. A
        ' numeric column that scored highest on text length but is also the best frequency column
        ' therefore ends up as Frequency.
        maxValue = 0
        currentValue = 0

        For i As Integer = 9 To 0 Step -1
            currentValue = Mod_Values(i)
            If currentValue > maxValue Then
                maxValue = currentValue
            End If
            If maxValue = currentValue Then maxIndex = i
        Next

        If maxValue > 0 Then
            Select Case maxIndex
                Case 0
                    ComboBox1.Text = "Mod."
                Case 1
                    ComboBox2.Text = "Mod."
                Case 2
                    ComboBox3.Text = "Mod."
                Case 3
                    ComboBox4.Text = "Mod."
                Case 4
                    ComboBox5.Text = "Mod."
                Case 5
                    ComboBox6.Text = "Mod."
                Case 6
                    ComboBox7.Text = "Mod."
                Case 7
                    ComboBox8.Text = "Mod."
                Case 8
                    ComboBox9.Text = "Mod."
                Case 9
                    ComboBox10.Text = "Mod."
            End Select
        End If

        maxValue = 0
        currentValue = 0

        For i As Integer = 9 To 0 Step -1
            currentValue = Tone_Values(i)
            If currentValue > maxValue Then
                maxValue = currentValue
            End If
            If maxValue = currentValue Then maxIndex = i
        Next

        If maxValue > 0 Then
            Select Case maxIndex
                Case 0
                    ComboBox1.Text = "Tone"
                Case 1
                    ComboBox2.Text = "Tone"
                Case 2
                    ComboBox3.Text = "Tone"
                Case 3
                    ComboBox4.Text = "Tone"
                Case 4
                    ComboBox5.Text = "Tone"
                Case 5
                    ComboBox6.Text = "Tone"
                Case 6
                    ComboBox7.Text = "Tone"
                Case 7
                    ComboBox8.Text = "Tone"
                Case 8
                    ComboBox9.Text = "Tone"
                Case 9
                    ComboBox10.Text = "Tone"
            End Select
        End If

        maxValue = 0
        currentValue = 0

        For i As Integer = 9 To 0 Step -1
            currentValue = ServiceType_Values(i)
            If currentValue > maxValue Then
                maxValue = currentValue
            End If
            If maxValue = currentValue Then maxIndex = i
        Next

        If maxValue > 0 Then
            Select Case maxIndex
                Case 0
                    ComboBox1.Text = "Service Type"
                Case 1
                    ComboBox2.Text = "Service Type"
                Case 2
                    ComboBox3.Text = "Service Type"
                Case 3
                    ComboBox4.Text = "Service Type"
                Case 4
                    ComboBox5.Text = "Service Type"
                Case 5
                    ComboBox6.Text = "Service Type"
                Case 6
                    ComboBox7.Text = "Service Type"
                Case 7
                    ComboBox8.Text = "Service Type"
                Case 8
                    ComboBox9.Text = "Service Type"
                Case 9
                    ComboBox10.Text = "Service Type"
            End Select
        End If

        ' Only the key field matching TypeData is placed: Frequency for ConvFreq and TrunkFreq,
        ' TGID for TrunkTGID, and Unit ID for UnitID.
        If TypeData = "ConvFreq" OrElse TypeData = "TrunkFreq" Then

            maxValue = 0
            currentValue = 0

            For i As Integer = 9 To 0 Step -1
                currentValue = Frequency_Values(i)
                If currentValue > maxValue Then
                    maxValue = currentValue
                End If
                If maxValue = currentValue Then maxIndex = i
            Next

            If maxValue > 0 Then
                Select Case maxIndex
                    Case 0
                        ComboBox1.Text = "Frequency"
                    Case 1
                        ComboBox2.Text = "Frequency"
                    Case 2
                        ComboBox3.Text = "Frequency"
                    Case 3
                        ComboBox4.Text = "Frequency"
                    Case 4
                        ComboBox5.Text = "Frequency"
                    Case 5
                        ComboBox6.Text = "Frequency"
                    Case 6
                        ComboBox7.Text = "Frequency"
                    Case 7
                        ComboBox8.Text = "Frequency"
                    Case 8
                        ComboBox9.Text = "Frequency"
                    Case 9
                        ComboBox10.Text = "Frequency"
                End Select
            End If

        ElseIf TypeData = "TrunkTGID" Then

            maxValue = 0
            currentValue = 0

            For i As Integer = 9 To 0 Step -1
                currentValue = TGID_Values(i)
                If currentValue > maxValue Then
                    maxValue = currentValue
                End If
                If maxValue = currentValue Then maxIndex = i
            Next

            If maxValue > 0 Then
                Select Case maxIndex
                    Case 0
                        ComboBox1.Text = "TGID"
                    Case 1
                        ComboBox2.Text = "TGID"
                    Case 2
                        ComboBox3.Text = "TGID"
                    Case 3
                        ComboBox4.Text = "TGID"
                    Case 4
                        ComboBox5.Text = "TGID"
                    Case 5
                        ComboBox6.Text = "TGID"
                    Case 6
                        ComboBox7.Text = "TGID"
                    Case 7
                        ComboBox8.Text = "TGID"
                    Case 8
                        ComboBox9.Text = "TGID"
                    Case 9
                        ComboBox10.Text = "TGID"
                End Select
            End If

        ElseIf TypeData = "UnitID" Then

            maxValue = 0
            currentValue = 0

            For i As Integer = 9 To 0 Step -1
                currentValue = UnitID_Values(i)
                If currentValue > maxValue Then
                    maxValue = currentValue
                End If
                If maxValue = currentValue Then maxIndex = i
            Next

            If maxValue > 0 Then
                Select Case maxIndex
                    Case 0
                        ComboBox1.Text = "Unit ID"
                    Case 1
                        ComboBox2.Text = "Unit ID"
                    Case 2
                        ComboBox3.Text = "Unit ID"
                    Case 3
                        ComboBox4.Text = "Unit ID"
                    Case 4
                        ComboBox5.Text = "Unit ID"
                    Case 5
                        ComboBox6.Text = "Unit ID"
                    Case 6
                        ComboBox7.Text = "Unit ID"
                    Case 7
                        ComboBox8.Text = "Unit ID"
                    Case 8
                        ComboBox9.Text = "Unit ID"
                    Case 9
                        ComboBox10.Text = "Unit ID"
                End Select
            End If

        End If

        ' RAN / Area is placed only in TrunkFreq mode, and last, so it replaces any earlier label
        ' on the same column.
        If TypeData = "TrunkFreq" Then
            maxValue = 0
            currentValue = 0

            For i As Integer = 9 To 0 Step -1
                currentValue = RAN_Area_Values(i)
                If currentValue > maxValue Then
                    maxValue = currentValue
                End If
                If maxValue = currentValue Then maxIndex = i
            Next

            If maxValue > 0 Then
                Select Case maxIndex
                    Case 0
                        ComboBox1.Text = "RAN / Area"
                    Case 1
                        ComboBox2.Text = "RAN / Area"
                    Case 2
                        ComboBox3.Text = "RAN / Area"
                    Case 3
                        ComboBox4.Text = "RAN / Area"
                    Case 4
                        ComboBox5.Text = "RAN / Area"
                    Case 5
                        ComboBox6.Text = "RAN / Area"
                    Case 6
                        ComboBox7.Text = "RAN / Area"
                    Case 7
                        ComboBox8.Text = "RAN / Area"
                    Case 8
                        ComboBox9.Text = "RAN / Area"
                    Case 9
                        ComboBox10.Text = "RAN / Area"
                End Select
            End If
        End If

        ' Re-ticks rows under the new labels. The headers CheckAll reads are renamed by the
        ' ComboBoxN_SelectedIndexChanged handlers when the Text assignments above select the
        ' matching items.
        Call CheckAll()

    End Sub

    ''' <summary>
    ''' Sets each row's Import box from the current headers. Every row first becomes unticked,
    ''' read-only and shaded. A row is then ticked, made editable and given the default colour if a
    ''' column headed Frequency, TGID or Unit ID holds a valid value for the current TypeData. Rows
    ''' without such a column stay locked and cannot be ticked by hand. Manual ticks are overwritten
    ''' each time this runs.
    ''' </summary>
    Private Sub CheckAll()

        For Each row As DataGridViewRow In DataGridView18.Rows
            row.Cells(0).Value = False
            row.Cells(0).ReadOnly = True
            row.DefaultCellStyle.BackColor = Color.FromArgb(215, 228, 242)
            If Main.IsDarkMode Then
                row.DefaultCellStyle.ForeColor = Color.Black
            End If

            For i As Integer = 1 To DataGridView18.ColumnCount - 1
                Dim FieldContents As String
                If row.Cells(i).Value IsNot Nothing Then
                    FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                Else
                    FieldContents = String.Empty
                End If
                Select Case DataGridView18.Columns(i).HeaderText
                    Case "Frequency"
                        If TypeData = "ConvFreq" OrElse TypeData = "TrunkFreq" Then
                            If ValidateFrequency(FieldContents.Replace("FREQUENCY", String.Empty).Replace("OUTPUT", String.Empty).Replace("C", String.Empty).Replace("A", String.Empty).Trim) Then
                                row.Cells(0).Value = True
                                row.Cells(0).ReadOnly = False
                                ' CType(Nothing, Color) is Color.Empty, which lets the row fall
                                ' back to the grid's normal background.
                                row.DefaultCellStyle.BackColor = CType(Nothing, Color)
                                If Main.IsDarkMode Then
                                    row.DefaultCellStyle.ForeColor = Color.White
                                End If
                            End If
                        End If
                    Case "TGID"
                        If TypeData = "TrunkTGID" Then
                            ' A TGID cell qualifies if it carries TGID, HEX or AFS or passes
                            ' IsNumericHexStrDashi, but any cell containing DEC is rejected.
                            If (FieldContents.Contains("TGID") OrElse
                                FieldContents.Contains("HEX") OrElse
                                FieldContents.Contains("AFS") OrElse
                                IsNumericHexStrDashi(FieldContents)) AndAlso
                                Not FieldContents.Contains("DEC") Then
                                row.Cells(0).Value = True
                                row.Cells(0).ReadOnly = False
                                row.DefaultCellStyle.BackColor = CType(Nothing, Color)
                                If Main.IsDarkMode Then
                                    row.DefaultCellStyle.ForeColor = Color.White
                                End If
                            End If
                        End If
                    Case "Unit ID"
                        If TypeData = "UnitID" Then
                            If SystemType = "Nxdn" Then
                                If CountChar(FieldContents, ".") = 0 AndAlso IsNumericDashStr(FieldContents) Then
                                    row.Cells(0).Value = True
                                    row.Cells(0).ReadOnly = False
                                    row.DefaultCellStyle.BackColor = CType(Nothing, Color)
                                    If Main.IsDarkMode Then
                                        row.DefaultCellStyle.ForeColor = Color.White
                                    End If
                                End If
                            Else
                                If CountChar(FieldContents, ".") = 0 AndAlso IsNumericStr(FieldContents) Then
                                    row.Cells(0).Value = True
                                    row.Cells(0).ReadOnly = False
                                    row.DefaultCellStyle.BackColor = CType(Nothing, Color)
                                    If Main.IsDarkMode Then
                                        row.DefaultCellStyle.ForeColor = Color.White
                                    End If
                                End If
                            End If
                        End If
                End Select
            Next
        Next

    End Sub

    ''' <summary>
    ''' Clears every tick and locks the boxes, so rows can be ticked again only through CheckAll, by
    ''' Button1 or by a label change. ImportData calls this after handing rows off.
    ''' </summary>
    Private Sub UncheckAll()

        For Each row As DataGridViewRow In DataGridView18.Rows
            row.Cells(0).Value = False
            row.Cells(0).ReadOnly = True
        Next

    End Sub

    ''' <summary>
    ''' Turns each ticked row into one tab-separated record and passes the list to the open window's
    ''' Import. Fields are found by column header, so columns labelled Ignore or with unknown
    ''' headers are skipped. For DynDB_A and DynDB_D the starting channel and the available room are
    ''' checked first. Any exception is shown as a message, and Finally restores both cursors on
    ''' every exit, including the early Exit Sub paths.
    ''' </summary>
    Private Sub ImportData()

        Try

            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

                Dim ArrayDataImport As New ArrayList

                Dim AtLeastOneSelected As Boolean

                For Each row As DataGridViewRow In DataGridView18.Rows

                    ' CBool of an unset cell (Nothing) is False, so rows that were never ticked
                    ' are skipped.
                    If CBool(row.Cells(0).Value) Then

                        AtLeastOneSelected = True
                        Dim FieldName As String = String.Empty
                        Dim FieldContents As String = String.Empty
                        Dim Frequency As String = String.Empty
                        Dim CTCSS As String = String.Empty
                        Dim Mode As String = String.Empty
                        Dim CName As String = String.Empty
                        Dim RANArea As String = String.Empty
                        Dim UnitID As String = String.Empty
                        Dim LCN As String = String.Empty
                        Dim TDMASlot As String = String.Empty
                        Dim ServiceType As String = String.Empty

                        For i As Integer = 1 To DataGridView18.ColumnCount - 1
                            FieldName = DataGridView18.Columns(i).HeaderText
                            Select Case FieldName
                                Case "Frequency"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    If ValidateFrequency(FieldContents.Replace("FREQUENCY", String.Empty).Replace("OUTPUT", String.Empty).Replace("C", String.Empty).Replace("A", String.Empty).Trim) Then
                                        ' Example: 155.340C validates as 155.340, and the regex
                                        ' keeps only digits and periods, giving 155.340. A value
                                        ' that validates without a period, such as 155, gets .0
                                        ' appended.
                                        Frequency = Regex.Replace(FieldContents, "[^0-9.]", String.Empty).Trim
                                        If Not Frequency.Contains(".") Then Frequency += ".0"
                                    End If

                                Case "Tone"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    If ValidateTone(FieldContents) Then
                                        ' Strips the tone words and separators, fewer of them than
                                        ' ValidateTone removes. DPL is removed before PL, so no
                                        ' stray D is left. Example: PL 123.0 HZ gives 123.0.
                                        CTCSS = FieldContents.Replace("/", String.Empty).Replace("TONE", String.Empty).Replace("CTCSS", String.Empty). _
                                            Replace("DCS", String.Empty).Replace("CSQ", String.Empty).Replace("DPL", String.Empty). _
                                            Replace("PL", String.Empty).Replace("HZ", String.Empty).Trim
                                    End If

                                Case "Mod."
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    If FieldContents = "AM" OrElse
                                        FieldContents = "FM" OrElse
                                        FieldContents = "NFM" OrElse
                                        FieldContents = "WFM" OrElse
                                        FieldContents = "FMB" Then
                                        ' FMN and FMW are rewritten to NFM and WFM, and any other
                                        ' text leaves Mode empty.
                                        Mode = FieldContents
                                    ElseIf FieldContents = "FMN" Then
                                        Mode = "NFM"
                                    ElseIf FieldContents = "FMW" Then
                                        Mode = "WFM"
                                    End If

                                Case "RAN / Area"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    ' Keeps only the digits and prefixes RAN=, so RAN 5 gives
                                    ' RAN=5 and an empty cell gives RAN=. The Color Code case
                                    ' below writes bare digits into the same RANArea variable, so
                                    ' when both columns exist the one further right wins.
                                    RANArea = "RAN=" & Regex.Replace(FieldContents, "[^0-9]", String.Empty).Trim

                                Case "TGID"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        ' Upper-cases every character unless the first one is i,
                                        ' then keeps only digits, A-F, i and dashes. Example: 1a2f
                                        ' becomes 1A2F. The result is stored in Frequency, which
                                        ' carries the TGID in the record.
                                        Dim s() As Char = row.Cells(i).Value.ToString.ToCharArray
                                        For x = 0 To s.Length - 1
                                            If s(0) <> "i" Then
                                                s(x) = Char.ToUpper(s(x))
                                            End If
                                        Next
                                        FieldContents = New String(s)
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    Frequency = Regex.Replace(FieldContents, "[^0-9A-Fi-]", String.Empty).Trim

                                Case "Unit ID"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    If SystemType = "Nxdn" Then
                                        UnitID = Regex.Replace(FieldContents, "[^0-9-]", String.Empty).Trim
                                    Else
                                        UnitID = Regex.Replace(FieldContents, "[^0-9]", String.Empty).Trim
                                    End If

                                Case "LCN"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    LCN = Regex.Replace(FieldContents, "[^0-9]", String.Empty).Trim

                                Case "Color Code"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    RANArea = Regex.Replace(FieldContents, "[^0-9]", String.Empty).Trim

                                Case "Chan. Name"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    ' Commas become spaces before the length rule. With
                                    ' RadioButton1 the last MaxTextLength characters are kept,
                                    ' with RadioButton2 the first; with neither, the name stays
                                    ' whole. Example with a limit of 16 and a 20-character name:
                                    ' RadioButton1 keeps characters 5 to 20. The final Trim
                                    ' removes any space exposed by the cut.
                                    CName = FieldContents.Replace(",", " ").Trim
                                    If RadioButton1.Checked Then
                                        If CName.Length - Main.MaxTextLength > 0 Then
                                            CName = CName.Substring(CName.Length - Main.MaxTextLength)
                                        End If
                                    ElseIf RadioButton2.Checked Then
                                        If CName.Length > Main.MaxTextLength Then
                                            CName = CName.Substring(0, Main.MaxTextLength)
                                        End If
                                    End If
                                    CName = CName.Trim

                                Case "TDMA Slot"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.ToUpper.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    TDMASlot = Regex.Replace(FieldContents, "[^0-9]", String.Empty).Trim

                                Case "Service Type"
                                    If row.Cells(i).Value IsNot Nothing Then
                                        FieldContents = row.Cells(i).Value.ToString.Trim
                                    Else
                                        FieldContents = String.Empty
                                    End If
                                    ' Service Type is passed with its original case and is not
                                    ' validated here.
                                    ServiceType = FieldContents
                            End Select
                        Next

                        ' An empty name falls back to Frequency (which also carries a TGID), then
                        ' to UnitID, then to Unnamed Channel, so every record has a name.
                        If CName = String.Empty Then
                            If Frequency <> String.Empty Then
                                CName = Frequency
                            ElseIf UnitID <> String.Empty Then
                                CName = UnitID
                            Else
                                CName = "Unnamed Channel"
                            End If
                        End If

                        ' Nine fields in fixed order: name, frequency or TGID, LCN, tone, mode,
                        ' RAN/area or colour code, unit ID, TDMA slot and service type. Empty
                        ' fields keep their tab, so field positions never shift.
                        ArrayDataImport.Add(CName & vbTab & _
                                            Frequency & vbTab & _
                                            LCN & vbTab & _
                                            CTCSS & vbTab & _
                                            Mode & vbTab & _
                                            RANArea & vbTab & _
                                            UnitID & vbTab & _
                                            TDMASlot & vbTab & _
                                            ServiceType)

                    End If

                Next

                ' Nothing was ticked, so the user is told and no Import call is made.
                If Not AtLeastOneSelected Then
                    Call Common_PS_RF.Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import", False)

                    Main.fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow

                    Exit Sub
                End If

                If Main.DynDB_A IsNot Nothing Then

                    ' The starting channel must be numeric and from 1 to MaxChannels. Otherwise
                    ' focus returns to TextBox3 and nothing is imported.
                    If Not (IsNumericStr(TextBox3.Text.Trim) AndAlso
                        (CInt(TextBox3.Text.Trim) > 0 And
                        CInt(TextBox3.Text.Trim) <= Main.MaxChannels)) Then
                        Call Common_PS_RF.Message(Me, "Starting Channel Must Be A Number Between 1 And " & Main.MaxChannels, False)
                        TextBox3.Focus()
                        Exit Sub
                    End If

                    Dim startingChannel As Integer = CInt(TextBox3.Text.Trim)
                    ' Uses the Bank last computed by TextBox3_KeyUp. A result of 0 ends the import
                    ' with no message from this form.
                    Dim endingChannel As Integer = General.GetEndingChannel_A_D(Bank)

                    If endingChannel = 0 Then
                        Exit Sub
                    End If

                    Dim selectedCount As Integer

                    For Each row As DataGridViewRow In DataGridView18.Rows
                        If CBool(row.Cells(0).Value) Then selectedCount += 1
                    Next

                    ' Room is endingChannel - startingChannel + 1. Example: start 95 and end 100
                    ' leave room for 6. With 8 rows ticked, the user is warned that only the first
                    ' 6 will be imported, and Cancel stops the import. The full list is still
                    ' passed on.
                    If selectedCount > (endingChannel - startingChannel) + 1 Then
                        If MyMessageBox.Show(Main.fMain, selectedCount.ToString & " Channels Selected" & vbCr & vbCr & " First " & ((endingChannel - startingChannel) + 1).ToString & " Will Be Imported", "RalsaNor", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                    ' Passes the records, the channel range, Bank, startingchanneltrunklist and
                    ' Bank * 100; Bank 3 gives 300 as the last argument.
                    Main.DynDB_A.Import(1, ArrayDataImport, Nothing, startingChannel, endingChannel, Bank, startingchanneltrunklist, Bank * 100)

                ElseIf Main.DynDB_B IsNot Nothing Then

                    ' DynDB_B and DynDB_C receive the records without any channel range from this
                    ' form.
                    Main.DynDB_B.Import(1, ArrayDataImport, Nothing, Nothing, String.Empty, String.Empty)

                ElseIf Main.DynDB_C IsNot Nothing Then

                    Main.DynDB_C.Import(1, ArrayDataImport, Nothing, Nothing, Nothing, 0)

                ElseIf Main.DynDB_D IsNot Nothing Then

                    ' Same starting-channel and room checks as for DynDB_A, but here Import
                    ' receives only the starting channel.
                    If Not (IsNumericStr(TextBox3.Text.Trim) AndAlso
                        (CInt(TextBox3.Text.Trim) > 0 And
                        CInt(TextBox3.Text.Trim) <= Main.MaxChannels)) Then
                        Call Common_PS_RF.Message(Me, "Starting Channel Must Be A Number Between 1 And " & Main.MaxChannels, False)
                        TextBox3.Focus()
                        Exit Sub
                    End If

                    Dim startingChannel2 As Integer = CInt(TextBox3.Text.Trim)
                    Dim endingChannel2 As Integer = General.GetEndingChannel_A_D(Bank)

                    If endingChannel2 = 0 Then
                        Exit Sub
                    End If

                    Dim selectedCount2 As Integer

                    For Each row As DataGridViewRow In DataGridView18.Rows
                        If CBool(row.Cells(0).Value) Then selectedCount2 += 1
                    Next

                    If selectedCount2 > (endingChannel2 - startingChannel2) + 1 Then
                        If MyMessageBox.Show(Main.fMain, selectedCount2.ToString & " Channels Selected" & vbCr & vbCr & " First " & ((endingChannel2 - startingChannel2) + 1).ToString & " Will Be Imported", "RalsaNor", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                    Main.DynDB_D.Import(1, ArrayDataImport, Nothing, startingChannel2)

                End If

                ' Unticks and locks every row after the hand-off, so importing again sends nothing
                ' until rows are ticked again.
                Call UncheckAll()

        Catch ex As Exception
            Call Common_PS_RF.Message(Me, ex.Message, False)
        Finally
            Main.fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        ' TextBoxNumbersOnly decides which keystrokes are blocked.
        e.Handled = Common_PS_RF.TextBoxNumbersOnly(e)
    End Sub

    ''' <summary>
    ''' Clamps the starting channel to MaxChannels, then derives Bank, startingchanneltrunklist and
    ''' BankListItem for ImportData and Label6. Non-numeric text changes nothing, so the previous
    ''' values stay. Example with MaxChannels 1100: MaxChannels \ 11 is 100, so if GetBank_A_D
    ''' returns 3 for channel 250, x is 250 - 200 = 50 and startingchanneltrunklist is 200 + 50 =
    ''' 250.
    ''' </summary>
    Private Sub TextBox3_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyUp

        If IsNumericStr(TextBox3.Text.Trim) Then

            Dim channel As Integer = CInt(TextBox3.Text.Trim)

            If channel > Main.MaxChannels Then
                TextBox3.Text = Main.MaxChannels.ToString
                channel = Main.MaxChannels
            End If

            Bank = General.GetBank_A_D(channel)

            ' Reads the text again, which after clamping equals channel.
            Dim x As Integer = CInt(TextBox3.Text.Trim) - ((Main.MaxChannels \ 11) * (Bank - 1))
            startingchanneltrunklist = (Bank - 1) * 100 + x
            ' Passes the zero-based value, 249 in the example above.
            BankListItem = General.ConvertNumbertoX_Y_Z_2(startingchanneltrunklist - 1)


            ' Frequency modes show only the bank, and TGID mode shows bank, list and item. Unit ID
            ' mode leaves the label as it was.
            If TypeData = "ConvFreq" OrElse TypeData = "TrunkFreq" Then
                Label6.Text = "Bank " & CStr(Bank)
            ElseIf TypeData = "TrunkTGID" Then
                If BankListItem IsNot Nothing Then
                    Label6.Text = "Bank " & BankListItem(0) & " - List " & BankListItem(1) & " - Item " & BankListItem(2)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Accepts SEARCH. Otherwise, after tone words, separators and the RAN, area and colour-code
    ''' words are removed, the remainder must be a decimal or hexadecimal number from 0 to 4096 with
    ''' at most two decimal places, and not exactly 0. Callers pass upper-case text, which matters
    ''' because Replace is case-sensitive. Examples: PL 123.0 HZ leaves 123.0 and passes; 123.456
    ''' fails on three decimals.
    ''' </summary>
    Private Function ValidateTone(Str As String) As Boolean

        If Str = "SEARCH" Then
            Return True
        Else
            ' Removal is plain substring removal in this order, so DPL goes before PL and PL
            ' before P. The text 25 is removed wherever it occurs, so 225.7 becomes 2.7 before the
            ' range test.
            Str = Str.Replace("/", String.Empty).
                Replace("TONE", String.Empty).
                Replace("CTCSS", String.Empty).
                Replace("DCS", String.Empty).
                Replace("CSQ", String.Empty).
                Replace("DPL", String.Empty).
                Replace("PL", String.Empty).
                Replace("HZ", String.Empty).
                Replace("NAC", String.Empty).
                Replace("P", String.Empty).
                Replace("25", String.Empty).
                Replace("RAN", String.Empty).
                Replace("AREA", String.Empty).
                Replace("CC", String.Empty).
                Replace("COLOR CODE", String.Empty).Trim

            If Str = String.Empty Then
                Return False
            ElseIf Not IsNumericHexPeriodStr(Str) Then
                Return False
            ElseIf Str = "0" Then
                Return False
            Else
                Dim valueConverted As Single
                Dim strArray() As String = Str.Split(CChar("."))
                If strArray.Length > 1 AndAlso strArray(1).Length > 2 Then
                    Return False
                Else
                    Try
                        If Not Single.TryParse(Str, valueConverted) Then
                            ' Text that does not parse as a Single is read as hexadecimal, so 1A
                            ' gives 26 and F7E gives 3966. Invalid hexadecimal throws, and the
                            ' empty Catch turns that into False.
                            valueConverted = Convert.ToInt32(Str, 16)
                        End If
                        If valueConverted >= 0 AndAlso valueConverted <= 4096 Then
                            Return True
                        End If
                    Catch
                    End Try
                    Return False
                End If
            End If
        End If

    End Function

End Class
