' Shows one grid row per radio band, with editable Modulation and Step combo columns, and keeps
' those values in step with the "BandDefault" rows of the profile list. Init must run first: it
' builds the columns, picks the band-label table for Main._RadioType, and adds a row for each
' default-profile row whose BandId is numeric. SetControl and SetDefaults later overwrite existing
' rows by BandId. The CellEnter and CellLeave handlers share _BeforeLostFocusText to detect edits,
' and each change is written back through FindReplaceInProfileList. Throughout the class, grid row
' index N stands for BandId N+1.
Option Explicit On
Imports System.Windows.Forms

Public Class DataGridView_BandDefaults
    Inherits DataGridView_PF

    ''' <summary>
    ''' Per-band entry in the firmware table: a range label, a modulation and a step. Init reads
    ''' only Name, which becomes the row header text.
    ''' </summary>
    Private Structure DefaultBandInitial
        Public Name As String
        Public Modulation As String
        Public [Step] As Integer

        Public Sub New(Name As String, Modulation As String, [Step] As Integer)
            Me.Name = Name
            Me.Modulation = Modulation
            Me.Step = [Step]
        End Sub
    End Structure
    ' Variables declaration
    Private ModulationItems1 As New ModulationItems
    ''' <summary>
    ''' Supplies the choices for the Modulation column. Its CommandTag and HpdbIndex tell CellLeave
    ''' which profile rows and which field to rewrite.
    ''' </summary>
    Private Class ModulationItems
        Inherits Paramaters_ComboBox
        Public Sub New()
            Me.CommandTag = "BandDefault"
            ' Field 2 of a BandDefault row holds the modulation, which matches Array(2) in
            ' CommonRows.
            Me.HpdbIndex = 2
            Table.Add("AM", "AM")
            Table.Add("NFM", "NFM")
            Table.Add("FM", "FM")
            Table.Add("WFM", "WFM")
            Table.Add("FMB", "FMB")
        End Sub
    End Class
    Private StepsItems1 As New StepsItems
    ''' <summary>
    ''' Supplies the choices for the Step column. The first value is a plain integer and the second
    ''' is the same step written to three decimals, for example "12500" and "12.500", in line with
    ''' the "Step (kHz)" header.
    ''' </summary>
    Private Class StepsItems
        Inherits Paramaters_ComboBox
        Public Sub New()
            Me.CommandTag = "BandDefault"
            ' Field 3 of a BandDefault row holds the step, which matches Array(3) in CommonRows.
            Me.HpdbIndex = 3
            Table.Add("5000", "5.000")
            Table.Add("6250", "6.250")
            Table.Add("7500", "7.500")
            Table.Add("8333", "8.333")
            Table.Add("10000", "10.000")
            Table.Add("12500", "12.500")
            Table.Add("15000", "15.000")
            Table.Add("20000", "20.000")
            Table.Add("25000", "25.000")
            Table.Add("50000", "50.000")
            Table.Add("100000", "100.000")
        End Sub
    End Class
    ''' <summary>
    ''' Text the current cell had when it was entered. CellLeave compares against it to decide
    ''' whether anything was edited.
    ''' </summary>
    Private _BeforeLostFocusText As String
    ''' <summary>
    ''' Band labels for the selected radio type. Position N gives the header for BandId N+1.
    ''' </summary>
    Private InitialBand() As DefaultBandInitial


    ''' <summary>
    ''' Rebuilds the grid from scratch. Call it before SetControl or SetDefaults, because those only
    ''' update rows that already exist.
    ''' </summary>
    Public Sub Init()
        ' Rows and columns are both cleared so that calling Init again does not add duplicate
        ' Modulation and Step columns on top of the old ones.
        Me.Rows.Clear()
        Me.Columns.Clear()
        ' Format grid
        FormatGrid()
        ' Firmware initial set
        Select Case Main._RadioType
            ' Each radio family has its own table of range labels. The labels are padded to equal
            ' width, and their order decides which header each BandId receives.
            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS200
                InitialBand = {
                    New DefaultBandInitial("  25.0000 -   26.9600", "AM", 5000), New DefaultBandInitial("  26.9650 -   27.4050", "AM", 5000), New DefaultBandInitial("  27.4100 -   27.9950", "AM", 5000),
                    New DefaultBandInitial("  28.0000 -   29.6800", "NFM", 20000), New DefaultBandInitial("  29.7000 -   49.9900", "NFM", 10000), New DefaultBandInitial("  50.0000 -   53.9800", "NFM", 20000),
                    New DefaultBandInitial("  54.0000 -   71.9500", "WFM", 50000), New DefaultBandInitial("  72.0000 -   75.9950", "FM", 5000), New DefaultBandInitial("  76.0000 -   87.9500", "WFM", 50000),
                    New DefaultBandInitial("  88.0000 -  107.9000", "FMB", 100000), New DefaultBandInitial(" 108.0000 -  136.9916", "AM", 8333), New DefaultBandInitial(" 137.0000 -  143.9875", "NFM", 12500),
                    New DefaultBandInitial(" 144.0000 -  147.9950", "NFM", 5000), New DefaultBandInitial(" 148.0000 -  150.7875", "NFM", 12500), New DefaultBandInitial(" 150.8000 -  161.9950", "NFM", 5000),
                    New DefaultBandInitial(" 162.0000 -  173.9875", "NFM", 12500), New DefaultBandInitial(" 174.0000 -  215.9500", "WFM", 50000), New DefaultBandInitial(" 216.0000 -  224.9800", "NFM", 20000),
                    New DefaultBandInitial(" 225.0000 -  379.9750", "AM", 25000), New DefaultBandInitial(" 380.0000 -  399.9875", "NFM", 12500), New DefaultBandInitial(" 400.0000 -  405.9875", "NFM", 12500),
                    New DefaultBandInitial(" 406.0000 -  419.9875", "NFM", 12500), New DefaultBandInitial(" 420.0000 -  449.9875", "NFM", 12500), New DefaultBandInitial(" 450.0000 -  469.9875", "NFM", 12500),
                    New DefaultBandInitial(" 470.0000 -  512.0000", "NFM", 12500), New DefaultBandInitial(" 758.0000 -  787.9937", "NFM", 6250), New DefaultBandInitial(" 788.0000 -  805.9937", "NFM", 6250),
                    New DefaultBandInitial(" 806.0000 -  823.9875", "NFM", 12500), New DefaultBandInitial(" 849.0125 -  868.9875", "NFM", 12500), New DefaultBandInitial(" 894.0125 -  960.0000", "NFM", 12500),
                    New DefaultBandInitial("1240.0000 - 1300.0000", "NFM", 25000)}
            Case Main.RadioType.SDS100E, Main.RadioType.SDS200E
                InitialBand = {
                    New DefaultBandInitial("  25.0000 -   29.9999", "FM", 5000), New DefaultBandInitial("  30.0000 -   53.9999", "FM", 12500), New DefaultBandInitial("  54.0000 -   75.9999", "FM", 12500),
                    New DefaultBandInitial("  76.0000 -   79.9999", "FM", 12500), New DefaultBandInitial("  80.0000 -   82.9999", "FM", 10000), New DefaultBandInitial("  83.0000 -   83.9999", "FM", 12500),
                    New DefaultBandInitial("  84.0000 -   87.2999", "FM", 12500), New DefaultBandInitial("  87.3000 -   87.9999", "FMB", 50000), New DefaultBandInitial("  88.0000 -   107.9999", "FMB", 50000),
                    New DefaultBandInitial(" 108.0000 -  136.9999", "AM", 8333), New DefaultBandInitial(" 137.0000 -  137.9999", "FM", 5000), New DefaultBandInitial(" 138.0000 -  143.9999", "FM", 12500),
                    New DefaultBandInitial(" 144.0000 -  145.9999", "NFM", 12500), New DefaultBandInitial(" 146.0000 -  155.9999", "NFM", 12500), New DefaultBandInitial(" 156.0000 -  157.9999", "FM", 12500),
                    New DefaultBandInitial(" 158.0000 -  160.5999", "FM", 10000), New DefaultBandInitial(" 160.6000 -  162.0249", "FM", 12500), New DefaultBandInitial(" 162.0250 -  162.5999", "FM", 10000),
                    New DefaultBandInitial(" 162.6000 -  173.9999", "FM", 10000), New DefaultBandInitial(" 174.0000 -  215.9999", "WFM", 50000), New DefaultBandInitial(" 216.0000 -  224.9999", "FM", 5000),
                    New DefaultBandInitial(" 225.0000 -  399.9999", "AM", 25000), New DefaultBandInitial(" 400.0000 -  405.9999", "FM", 12500), New DefaultBandInitial(" 406.0000 -  439.9999", "FM", 6250),
                    New DefaultBandInitial(" 440.0000 -  449.9999", "FM", 5000), New DefaultBandInitial(" 450.0000 -  465.9999", "FM", 5000), New DefaultBandInitial(" 466.0000 -  469.9999", "FM", 10000),
                    New DefaultBandInitial(" 470.0000 -  520.0000", "FM", 6250), New DefaultBandInitial(" 758.0000 -  893.9999", "FM", 12500), New DefaultBandInitial(" 894.0000 -  960.0000", "NFM", 12500),
                    New DefaultBandInitial("1240.0000 - 1300.0000", "FM", 12500)}
            Case Main.RadioType.UBCD3600XLT
                InitialBand = {
                    New DefaultBandInitial("  25.0000 -   29.9999", "FM", 5000), New DefaultBandInitial("  30.0000 -   53.9999", "FM", 12500), New DefaultBandInitial("  54.0000 -   75.9999", "FM", 12500),
                    New DefaultBandInitial("  76.0000 -   79.9999", "FM", 12500), New DefaultBandInitial("  80.0000 -   82.9999", "FM", 10000), New DefaultBandInitial("  83.0000 -   83.9999", "FM", 12500),
                    New DefaultBandInitial("  84.0000 -   87.2999", "FM", 12500), New DefaultBandInitial("  87.3000 -   87.9999", "FMB", 50000), New DefaultBandInitial("  88.0000 -   107.9999", "FMB", 50000),
                    New DefaultBandInitial(" 108.0000 -  136.9999", "AM", 8333), New DefaultBandInitial(" 137.0000 -  137.9999", "FM", 5000), New DefaultBandInitial(" 138.0000 -  143.9999", "FM", 12500),
                    New DefaultBandInitial(" 144.0000 -  145.9999", "NFM", 12500), New DefaultBandInitial(" 146.0000 -  155.9999", "NFM", 12500), New DefaultBandInitial(" 156.0000 -  157.9999", "FM", 12500),
                    New DefaultBandInitial(" 158.0000 -  160.5999", "FM", 10000), New DefaultBandInitial(" 160.6000 -  162.0249", "FM", 12500), New DefaultBandInitial(" 162.0250 -  162.5999", "FM", 10000),
                    New DefaultBandInitial(" 162.6000 -  173.9999", "FM", 10000), New DefaultBandInitial(" 174.0000 -  215.9999", "WFM", 50000), New DefaultBandInitial(" 216.0000 -  224.9999", "FM", 5000),
                    New DefaultBandInitial(" 225.0000 -  399.9999", "AM", 25000), New DefaultBandInitial(" 400.0000 -  405.9999", "FM", 12500), New DefaultBandInitial(" 406.0000 -  439.9999", "FM", 6250),
                    New DefaultBandInitial(" 440.0000 -  449.9999", "FM", 5000), New DefaultBandInitial(" 450.0000 -  465.9999", "FM", 5000), New DefaultBandInitial(" 466.0000 -  469.9999", "FM", 10000),
                    New DefaultBandInitial(" 470.0000 -  512.0000", "FM", 6250), New DefaultBandInitial(" 806.0000 -  893.9999", "FM", 12500), New DefaultBandInitial(" 894.0000 -  960.0000", "NFM", 12500),
                    New DefaultBandInitial("1240.0000 - 1300.0000", "FM", 12500)}
            Case Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT
                InitialBand = {
                    New DefaultBandInitial("  25.0000 -   26.9649", "AM", 5000), New DefaultBandInitial("  26.9650 -   27.4099", "AM", 5000), New DefaultBandInitial("  27.4100 -   27.9999", "AM", 5000),
                    New DefaultBandInitial("  28.0000 -   29.6999", "NFM", 20000), New DefaultBandInitial("  29.7000 -   49.9999", "NFM", 10000), New DefaultBandInitial("  50.0000 -   53.9999", "NFM", 20000),
                    New DefaultBandInitial("  54.0000 -   71.9999", "WFM", 50000), New DefaultBandInitial("  72.0000 -   75.9999", "FM", 5000), New DefaultBandInitial("  76.0000 -   87.9999", "WFM", 50000),
                    New DefaultBandInitial("  88.0000 -  107.9999", "FMB", 100000), New DefaultBandInitial(" 108.0000 -  136.9999", "AM", 8333), New DefaultBandInitial(" 137.0000 -  143.9999", "NFM", 12500),
                    New DefaultBandInitial(" 144.0000 -  147.9999", "NFM", 5000), New DefaultBandInitial(" 148.0000 -  150.9999", "NFM", 12500), New DefaultBandInitial(" 150.8000 -  161.9999", "NFM", 5000),
                    New DefaultBandInitial(" 162.0000 -  173.9999", "NFM", 12500), New DefaultBandInitial(" 174.0000 -  215.9999", "WFM", 50000), New DefaultBandInitial(" 216.0000 -  224.9999", "NFM", 20000),
                    New DefaultBandInitial(" 225.0000 -  379.9999", "AM", 25000), New DefaultBandInitial(" 380.0000 -  399.9999", "NFM", 12500), New DefaultBandInitial(" 400.0000 -  405.9999", "NFM", 12500),
                    New DefaultBandInitial(" 406.0000 -  419.9999", "NFM", 12500), New DefaultBandInitial(" 420.0000 -  449.9999", "NFM", 12500), New DefaultBandInitial(" 450.0000 -  469.9999", "NFM", 12500),
                    New DefaultBandInitial(" 470.0000 -  520.9999", "NFM", 12500), New DefaultBandInitial(" 758.0000 -  787.9999", "NFM", 6250), New DefaultBandInitial(" 788.0000 -  805.9999", "NFM", 6250),
                    New DefaultBandInitial(" 806.0000 -  848.9999", "NFM", 12500), New DefaultBandInitial(" 849.0000 -  893.9999", "NFM", 12500), New DefaultBandInitial(" 894.0000 -  960.0000", "NFM", 12500),
                    New DefaultBandInitial("1240.0000 - 1300.0000", "NFM", 25000)}
            Case Main.RadioType.USDS100
                InitialBand = {
                    New DefaultBandInitial("  25.0000 -   26.9649", "AM", 5000), New DefaultBandInitial("  26.9650 -   27.4099", "AM", 5000), New DefaultBandInitial("  27.4100 -   27.9999", "AM", 5000),
                    New DefaultBandInitial("  28.0000 -   29.6999", "NFM", 20000), New DefaultBandInitial("  29.7000 -   49.9999", "NFM", 10000), New DefaultBandInitial("  50.0000 -   53.9999", "NFM", 20000),
                    New DefaultBandInitial("  54.0000 -   71.9999", "WFM", 50000), New DefaultBandInitial("  72.0000 -   75.9999", "FM", 5000), New DefaultBandInitial("  76.0000 -   87.9999", "WFM", 50000),
                    New DefaultBandInitial("  88.0000 -  107.9999", "FMB", 100000), New DefaultBandInitial(" 108.0000 -  136.9999", "AM", 8333), New DefaultBandInitial(" 137.0000 -  143.9999", "NFM", 12500),
                    New DefaultBandInitial(" 144.0000 -  147.9999", "NFM", 5000), New DefaultBandInitial(" 148.0000 -  150.9999", "NFM", 12500), New DefaultBandInitial(" 150.8000 -  161.9999", "NFM", 5000),
                    New DefaultBandInitial(" 162.0000 -  173.9999", "NFM", 12500), New DefaultBandInitial(" 174.0000 -  215.9999", "WFM", 50000), New DefaultBandInitial(" 216.0000 -  224.9999", "NFM", 20000),
                    New DefaultBandInitial(" 225.0000 -  379.9999", "AM", 25000), New DefaultBandInitial(" 380.0000 -  399.9999", "NFM", 12500), New DefaultBandInitial(" 400.0000 -  405.9999", "NFM", 12500),
                    New DefaultBandInitial(" 406.0000 -  419.9999", "NFM", 12500), New DefaultBandInitial(" 420.0000 -  449.9999", "NFM", 12500), New DefaultBandInitial(" 450.0000 -  469.9999", "NFM", 12500),
                    New DefaultBandInitial(" 470.0000 -  520.9999", "NFM", 12500), New DefaultBandInitial(" 758.0000 -  787.9999", "NFM", 6250), New DefaultBandInitial(" 788.0000 -  805.9999", "NFM", 6250),
                    New DefaultBandInitial(" 806.0000 -  848.9999", "NFM", 12500), New DefaultBandInitial(" 849.0000 -  893.9999", "NFM", 12500), New DefaultBandInitial(" 894.0000 -  960.0000", "NFM", 12500),
                    New DefaultBandInitial("1240.0000 - 1300.0000", "NFM", 25000)}
        End Select
        ' Set radio initial params
        For Each ProfileRow As String In FindInDefaultProfileList("BandDefault")
            ' Field 1 is expected to look like "BandId=n", field 2 holds the modulation and field
            ' 3 the step.
            Dim ProfileRowSplitTab() As String = ProfileRow.SplitTab
            ' More than three fields guarantees that indexes 2 and 3 exist for CommonRows. Shorter
            ' rows are skipped.
            If ProfileRowSplitTab.Length > 3 Then
                Dim Band As String = ProfileRowSplitTab(1).Replace("BandId=", String.Empty)
                Dim T As Integer = -1
                ' Converts the BandId to a zero-based index, so "BandId=1" gives 0. A non-numeric
                ' value leaves T at -1, and "BandId=0" also gives -1, so both are skipped.
                If IsNumeric(Band) Then T = CInt(Band) - 1
                If T >= 0 Then
                    ' Rows are appended in the order of the profile list. The row-index-to-BandId
                    ' mapping used elsewhere therefore holds only when those rows start at BandId
                    ' 1 and run in order with no gaps.
                    Me.Rows.Add(CommonRows(ProfileRowSplitTab))
                    ' For example, "BandId=3" gives T = 2, so the header shows the third label of
                    ' the chosen table.
                    Me.Rows(Me.Rows.Count - 1).HeaderCell.Value = Me.InitialBand(T).Name
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Takes an already split BandDefault row and overwrites the Modulation and Step cells of the
    ''' matching row. Rows with three or fewer fields are ignored.
    ''' </summary>
    Public WriteOnly Property SetControl() As String()
        Set(value As String())
            If value.Length > 3 Then
                Dim Band As String = value(1).Replace("BandId=", String.Empty)
                Dim RowIndex As Integer = -1
                If IsNumeric(Band) Then RowIndex = CInt(Band) - 1
                ' The bounds check means a BandId beyond the loaded rows, or a non-numeric one,
                ' changes nothing.
                If RowIndex >= 0 AndAlso RowIndex < Rows.Count Then Rows(RowIndex).SetValues(CommonRows(value))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Converts the modulation and step fields to cell values through each item table. The order of
    ''' the returned array must match the column order set in FormatGrid.
    ''' </summary>
    Private Function CommonRows(Array() As String) As Object()
        Return New Object() {ModulationItems1.ReadValueHpdb(Array(2)), StepsItems1.ReadValueHpdb(Array(3))}
    End Function

    ''' <summary>
    ''' Restores every band to its firmware default. It updates the grid and then copies each
    ''' default field back into the profile list row with the same BandId text.
    ''' </summary>
    Public Sub SetDefaults()
        For Each ProfileRow As String In FindInDefaultProfileList("BandDefault")
            Dim ProfileRowSplitTab() As String = ProfileRow.SplitTab
            ' Pushes the default values into the grid. Assigning cells in code does not run the
            ' CellLeave write path, which is why the loop below writes the fields itself.
            SetControl = ProfileRowSplitTab
            ' Add remaing params
            For Index As Integer = 2 To ProfileRowSplitTab.Length - 1
                FindReplaceInProfileList("BandDefault", ProfileRowSplitTab(1), Index, ProfileRowSplitTab(Index))
            Next
        Next
    End Sub


    ' Events
    Private Sub Me_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellEnter
        ' Save current cell value "onfocus".
        If Me.CurrentCell.Value IsNot Nothing Then _BeforeLostFocusText = Me.CurrentCell.Value.ToString Else _BeforeLostFocusText = String.Empty
    End Sub
    ''' <summary>
    ''' Writes an edited Modulation or Step value back to the profile list. It runs both when focus
    ''' leaves a cell and when a combo value changes.
    ''' </summary>
    Private Sub Me_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellLeave
        If Me.CurrentCell.Value Is Nothing Then Me.CurrentCell.Value = String.Empty
        ' Stops when the cell held non-empty text on entry and still holds the same text. A cell
        ' that was empty on entry always goes on to the write step.
        If Not String.IsNullOrEmpty(_BeforeLostFocusText) AndAlso _BeforeLostFocusText <> String.Empty AndAlso _BeforeLostFocusText = Me.CurrentCell.Value.ToString Then Exit Sub 'Did cell value changed?
        ' Updates the saved text before the write. After a combo change has already been written,
        ' the later focus loss then sees the same value and exits early instead of writing twice.
        _BeforeLostFocusText = Me.CurrentCell.Value.ToString
        ' ProgramFinishedLoading=False is used to prevent change event, any resources loaded and function execute before form is loaded, Do nothing.
        If Main.ProgramFinishedLoading = False Then Exit Sub
        ' This and others, is for writing params to HPDB when editing and user change field away or click a butten
        Dim CommandTag As String = String.Empty
        ' -1 and an empty CommandTag stay in place for any column other than the two known ones,
        ' so nothing is written for those.
        Dim HpdbIndex As Integer = -1
        Dim HpdbReplaceWith As String = String.Empty
        ' Columns are chosen by the Name given in FormatGrid. Renaming a column there would
        ' silently stop it from being saved.
        Select Case Me.Columns(e.ColumnIndex).Name
            Case "Modulation"
                CommandTag = ModulationItems1.CommandTag
                HpdbIndex = ModulationItems1.HpdbIndex
                HpdbReplaceWith = ModulationItems1.WriteValueHpdb(Me.CurrentCell.Value.ToString)
            Case "Step"
                CommandTag = StepsItems1.CommandTag
                HpdbIndex = StepsItems1.HpdbIndex
                HpdbReplaceWith = StepsItems1.WriteValueHpdb(Me.CurrentCell.Value.ToString)

        End Select
        ' The row index is turned back into the profile key. For example, changing the Step on row
        ' index 4 to "12.500" rewrites field 3 of the "BandId=5" row with
        ' StepsItems1.WriteValueHpdb("12.500").
        If CommandTag <> String.Empty Then FindReplaceInProfileList(CommandTag, "BandId=" & (e.RowIndex + 1), HpdbIndex, HpdbReplaceWith)
    End Sub
    ''' <summary>
    ''' Sends combo selections straight through the CellLeave logic, so a pick is saved without the
    ''' user having to leave the cell.
    ''' </summary>
    Private Sub Me_ComboBoxCheckBoxCellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Me.ComboBoxCheckBoxCellValueChanged
        Me_CellLeave(sender, e)
    End Sub

    ''' <summary>
    ''' Builds the two combo columns. Adding Modulation before Step matches the object order
    ''' returned by CommonRows, which Rows.Add and SetValues fill by position.
    ''' </summary>
    Private Sub FormatGrid()
        Dim Modulation As New DMDataGridViewComboBoxColumn
        Dim Step_ As New DMDataGridViewComboBoxColumn
        With Modulation
            .Name = "Modulation"
            .HeaderText = "Modulation"
            .FlatStyle = FlatStyle.Flat
            .Width = 80
            ' Sorting is turned off because reordering rows would break the rule that row index N
            ' stands for BandId N+1.
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' The column lists element 1 of each Table entry, so the values CommonRows supplies
            ' must appear in that list.
            For Each s As String() In ModulationItems1.Table
                .Items.Add(s(1))
            Next
        End With
        With Step_
            .Name = "Step"
            .HeaderText = "Step (kHz)"
            .FlatStyle = FlatStyle.Flat
            .Width = 75
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each s As String() In StepsItems1.Table
                .Items.Add(s(1))
            Next
        End With
        Me.Columns.Add(Modulation)
        Me.Columns.Add(Step_)
    End Sub

End Class
