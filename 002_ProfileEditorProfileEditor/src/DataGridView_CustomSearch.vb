' Shows the limit-search entries of a profile as an editable grid with one row per search and one
' column per setting, and writes each edit back to the profile list. Init builds the columns and
' fills the rows from the default "LimitSearch" lines, with CommonRows turning a tab-split line
' into cell values. SetControl and SetDefaults overwrite rows from such lines. Cell enter and
' leave events share the last seen cell text, so a value is saved only when it changes. Each
' setting is handled by a nested helper that holds its command tag, its field position in the line
' and the choices it offers.
Partial Public Class DataGridView_CustomSearch
    Inherits DataGridView_PF

    Public Sub Init()

        Dim RowItems As List(Of String)

        ' Both collections are cleared so Init can run again without FormatGrid adding a second
        ' set of the 15 columns.
        Rows.Clear()
        Columns.Clear()

        ' StepsItems builds its step list in its constructor from Main._RadioType, so creating it
        ' again here picks up the current radio type before FormatGrid fills the Step column's
        ' items.
        StepsItems1 = New StepsItems

        ' The columns must exist before Rows.Add, because row values are placed by column
        ' position.
        FormatGrid()

        RowItems = FindInDefaultProfileList("LimitSearch")

        For I As Integer = 0 To RowItems.Count - 1

            ' Position 1 of each split line holds "SrchId=N", and the fields from position 2 on
            ' are the settings, at the positions the helpers hold in HpdbIndex.
            Dim Sarray() As String = RowItems(I).SplitTab

            Rows.Add(CommonRows(I, Sarray))

            ' The header label comes from the grid's row count after the add, not from I, and it
            ' is written to the last row in the grid.
            Rows(Rows.Count - 1).HeaderCell.Value = "Custom" & (Rows.Count - 1).ToString

        Next

    End Sub

    ''' <summary>
    ''' Takes one tab-split LimitSearch line and overwrites the matching row; the row is found from
    ''' the SrchId field alone, and a line whose id has no row is ignored.
    ''' </summary>
    Public WriteOnly Property SetControl As String()
        Set(ByVal value As String())

            Dim sNum As String = value(1).Replace("SrchId=", String.Empty)
            Dim Index As Integer = -1
            ' A non-numeric id leaves Index at -1, so nothing is written. For example "SrchId=3"
            ' gives Index 2, the third row, while "SrchId=0" gives -1 and is skipped.
            If IsNumeric(sNum) Then Index = CInt(sNum) - 1
            If Index >= 0 AndAlso Index < Rows.Count Then

                ' SetValues fills the cells in column order, so the array from CommonRows must
                ' keep the same order as the columns added in FormatGrid.
                Rows(Index).SetValues(CommonRows(Index, value))

            End If

        End Set
    End Property

    ''' <summary>
    ''' Builds the 15 cell values for one row by letting each column's helper read its own field
    ''' from the split line. The order matches the column order in FormatGrid. Lower and Upper go
    ''' through the frequency reader and the rest through the value reader. Index is not used in
    ''' building the array.
    ''' </summary>
    Private Function CommonRows(ByVal Index As Integer, ByVal Array() As String) As Object()

        'Name, Lower, Upper, Modulation, Step, Delay, Attenuator, BankStatus, Avoid, HoldTime, AnalogAGC, DigitalAGC, DigitalWaitingTime,DigitalThresholdMode,DigitalThresholdLevel
        Return New Object() {NameItems1.ReadValueHpdb(Array),
                                                 LowerItems1.ReadFrequencyHpdb(Array),
                                                 UpperItems1.ReadFrequencyHpdb(Array),
                                                 ModulationItems1.ReadValueHpdb(Array),
                                                 StepsItems1.ReadValueHpdb(Array),
                                                 DelayItems1.ReadValueHpdb(Array),
                                                 AttenuatorItems1.ReadValueHpdb(Array),
                                                 BankStatus1.ReadValueHpdb(Array),
                                                 Avoid1.ReadValueHpdb(Array),
                                                 HoldTimeItems1.ReadValueHpdb(Array),
                                                 AnalogAGC1.ReadValueHpdb(Array),
                                                 DigitalAGC1.ReadValueHpdb(Array),
                                                 DigitalWatingItems1.ReadValueHpdb(Array),
                                                 DigitalThresholdModeItems1.ReadValueHpdb(Array),
                                                 DigitalThresholdLevelItems1.ReadValueHpdb(Array)}


    End Function


    ''' <summary>
    ''' Restores each custom search to its default line, both in the grid and in the profile list.
    ''' </summary>
    Public Sub SetDefaults()

        Dim RowItems As List(Of String) = FindInDefaultProfileList("LimitSearch")

        ' With an empty default list nothing is changed.
        For I As Integer = 0 To RowItems.Count - 1

            Dim Sarray() As String = RowItems(I).SplitTab
            'Array = {"LimitSearch", "SrchId=1", "Name=CUSTOM1", "Lower=0025.00000", "Upper=1500.00000", "Mod=AUTO"}

            SetControl = Sarray ' Set individual Limit Search
            ' J starts at 2 to skip the tag and SrchId fields. Because J is the field position,
            ' every field of the default line is copied, including positions 11 to 14, which no
            ' column here edits.
            For J As Integer = 2 To Sarray.Length - 1
                ' Sarray(1), such as "SrchId=1", picks which LimitSearch line in the profile list
                ' gets field J replaced.
                FindReplaceInProfileList("LimitSearch", Sarray(1), J, Sarray(J)) ' Save to ProfileArray
            Next

        Next

    End Sub

    ''' <summary>
    ''' Holds the text of the current cell as last seen, set on cell enter and after each save, so
    ''' Me_CellLeave can tell whether anything changed.
    ''' </summary>
    Private _BeforeLostFocusText As String

    Private Sub Me_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellEnter

        ' A null cell is stored as an empty string, so the comparison in Me_CellLeave never calls
        ' ToString on Nothing.
        If CurrentCell.Value IsNot Nothing Then _BeforeLostFocusText = CurrentCell.Value.ToString Else _BeforeLostFocusText = String.Empty

    End Sub

    Private Sub Me_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellLeave

        ' A cleared cell becomes an empty string, so the ToString calls below always have a value.
        If CurrentCell.Value Is Nothing Then CurrentCell.Value = String.Empty

        ' The save is skipped only when the old text was non-empty and equals the current text. An
        ' empty old text always goes on to save, even when the cell is still empty.
        If Not String.IsNullOrEmpty(_BeforeLostFocusText) Then
            If _BeforeLostFocusText <> String.Empty Then
                If _BeforeLostFocusText = CurrentCell.Value.ToString Then
                    Exit Sub
                End If
            End If
        End If
        ' The saved text becomes the new baseline. A later leave of the same cell after a combo or
        ' checkbox change then finds no difference and does not save the value twice.
        _BeforeLostFocusText = CurrentCell.Value.ToString

        Dim CommandTag As String = String.Empty
        Dim Hpdbindex As Integer = -1
        Dim NewValueText As String = String.Empty


        ' The cases match the column Name values set in FormatGrid. A column with no case here
        ' leaves CommandTag empty, so nothing is saved.
        Select Case Columns(e.ColumnIndex).Name
            Case "Name"
                CommandTag = NameItems1.CommandTag
                Hpdbindex = NameItems1.HpdbIndex
                ' The name is stored exactly as typed. Its length is limited only by the column's
                ' MaxInputLength of 64.
                NewValueText = CurrentCell.Value.ToString

            Case "Lower"
                CommandTag = LowerItems1.CommandTag
                Hpdbindex = LowerItems1.HpdbIndex
                ' The frequency text typed in the cell is converted by the helper to the form
                ' stored in the profile before saving.
                NewValueText = LowerItems1.WriteFrequencyHpdb(CurrentCell.Value.ToString)

            Case "Upper"
                CommandTag = UpperItems1.CommandTag
                Hpdbindex = UpperItems1.HpdbIndex
                NewValueText = UpperItems1.WriteFrequencyHpdb(CurrentCell.Value.ToString)

            Case "Modulation"
                CommandTag = ModulationItems1.CommandTag
                Hpdbindex = ModulationItems1.HpdbIndex
                ' The combo and checkbox columns pass their shown text through the helper's
                ' WriteValueHpdb, and its result is what gets stored.
                NewValueText = ModulationItems1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "Step"
                CommandTag = StepsItems1.CommandTag
                Hpdbindex = StepsItems1.HpdbIndex
                NewValueText = StepsItems1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "Delay"
                CommandTag = DelayItems1.CommandTag
                Hpdbindex = DelayItems1.HpdbIndex
                NewValueText = DelayItems1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "Attenuator"
                CommandTag = AttenuatorItems1.CommandTag
                Hpdbindex = AttenuatorItems1.HpdbIndex
                NewValueText = AttenuatorItems1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "BankStatus"
                CommandTag = BankStatus1.CommandTag
                Hpdbindex = BankStatus1.HpdbIndex
                NewValueText = BankStatus1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "Avoid"
                CommandTag = Avoid1.CommandTag
                Hpdbindex = Avoid1.HpdbIndex
                NewValueText = Avoid1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "HoldTime"
                CommandTag = HoldTimeItems1.CommandTag
                Hpdbindex = HoldTimeItems1.HpdbIndex
                NewValueText = HoldTimeItems1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "AnalogAGC"
                CommandTag = AnalogAGC1.CommandTag
                Hpdbindex = AnalogAGC1.HpdbIndex
                NewValueText = AnalogAGC1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "DigitalAGC"
                CommandTag = DigitalAGC1.CommandTag
                Hpdbindex = DigitalAGC1.HpdbIndex
                NewValueText = DigitalAGC1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "DigitalWaitingTime"
                CommandTag = DigitalWatingItems1.CommandTag
                Hpdbindex = DigitalWatingItems1.HpdbIndex
                NewValueText = DigitalWatingItems1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "DigitalThresholdMode"
                CommandTag = DigitalThresholdModeItems1.CommandTag
                Hpdbindex = DigitalThresholdModeItems1.HpdbIndex
                NewValueText = DigitalThresholdModeItems1.WriteValueHpdb(CurrentCell.Value.ToString)

            Case "DigitalThresholdLevel"
                CommandTag = DigitalThresholdLevelItems1.CommandTag
                Hpdbindex = DigitalThresholdLevelItems1.HpdbIndex
                NewValueText = DigitalThresholdLevelItems1.WriteValueHpdb(CurrentCell.Value.ToString)

        End Select

        ' Saving needs a known column, because only a matched case sets CommandTag.
        If CommandTag <> String.Empty Then
            ' VB's + binds tighter than &, so row 0 gives the key "SrchId=1", which matches the
            ' row order set up in Init and SetControl.
            FindReplaceInProfileList(CommandTag, "SrchId=" & e.RowIndex + 1, Hpdbindex, NewValueText) ' Save to ProfileArray

        End If
    End Sub

    ''' <summary>
    ''' A combo or checkbox change is saved at once by running the leave logic, without waiting for
    ''' the user to leave the cell.
    ''' </summary>
    Private Sub Me_ComboBoxCheckBoxCellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.ComboBoxCheckBoxCellValueChanged

        Me_CellLeave(sender, e)

    End Sub

    ''' <summary>
    ''' Creates the 15 columns. Text columns get length limits from their helpers, combo columns are
    ''' filled from their helper's Table, and checkbox columns only get a centered header. The Name
    ''' values set here are the keys that Me_CellLeave switches on.
    ''' </summary>
    Private Sub FormatGrid()

        Dim NameColumn As New DataGridViewTextBoxColumn
        Dim LowerColumn As New DataGridViewTextBoxColumn
        Dim UpperColumn As New DataGridViewTextBoxColumn
        Dim ModulationColumn As New DMDataGridViewComboBoxColumn
        Dim StepColumn As New DMDataGridViewComboBoxColumn
        Dim DelayColumn As New DMDataGridViewComboBoxColumn
        Dim AttenuatorColumn As New DMDataGridViewCheckBoxColumn
        Dim BankStatusColumn As New DMDataGridViewCheckBoxColumn
        Dim AvoidColumn As New DMDataGridViewCheckBoxColumn
        Dim HoldTimeColumn As New DMDataGridViewComboBoxColumn
        Dim AnalogAGCColumn As New DMDataGridViewCheckBoxColumn
        Dim DigitalAGCColumn As New DMDataGridViewCheckBoxColumn
        Dim DigitalWaitingTimeColumn As New DMDataGridViewComboBoxColumn
        Dim DigitalThresholdModeColumn As New DMDataGridViewComboBoxColumn
        Dim DigitalThresholdLevelColumn As New DMDataGridViewComboBoxColumn

        With NameColumn
            .Name = "Name"
            .HeaderText = "Name"
            .Width = 200
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' The input length limits come from the helper, so changing MaxLength in the helper
            ' also changes what the cell accepts.
            .MaxInputLength = NameItems1.MaxLength
        End With

        With LowerColumn
            .Name = "Lower"
            .HeaderText = "Lower"
            .Width = 100
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' A limit of 11 is enough for a frequency such as "0025.00000", which has 10
            ' characters.
            .MaxInputLength = LowerItems1.MaxLength
        End With

        With UpperColumn
            .Name = "Upper"
            .HeaderText = "Upper"
            .Width = 100
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .MaxInputLength = UpperItems1.MaxLength
        End With

        With ModulationColumn
            .Name = "Modulation"
            .HeaderText = "Modulation"
            .FlatStyle = FlatStyle.Flat
            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each Item As String() In ModulationItems1.Table
                ' The second element of each Table entry is the text shown in the cell, so these
                ' are the values that ReadValueHpdb and WriteValueHpdb work with in the grid.
                .Items.Add(Item(1))
            Next
        End With

        With StepColumn
            .Name = "Step"
            .HeaderText = "Step (kHz)"
            .FlatStyle = FlatStyle.Flat
            .Width = 75
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each Item As String() In StepsItems1.Table
                .Items.Add(Item(1))
            Next
        End With

        With DelayColumn
            .Name = "Delay"
            .HeaderText = "Delay"
            .FlatStyle = FlatStyle.Flat
            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each Item As String() In DelayItems1.Table
                .Items.Add(Item(1))
            Next
        End With

        With AttenuatorColumn
            .Name = "Attenuator"
            .HeaderText = "Attenuator"
            .FlatStyle = FlatStyle.Flat
            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With BankStatusColumn
            .Name = "BankStatus"
            .HeaderText = "Bank Status"
            .FlatStyle = FlatStyle.Flat
            .Width = 70
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With AvoidColumn
            .Name = "Avoid"
            .HeaderText = "Avoid"
            .FlatStyle = FlatStyle.Flat
            .Width = 70
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With HoldTimeColumn
            .Name = "HoldTime"
            .HeaderText = "Hold Time"
            .FlatStyle = FlatStyle.Flat
            .Width = 85
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each Item As String() In HoldTimeItems1.Table
                .Items.Add(Item(1))
            Next
        End With

        With AnalogAGCColumn
            .Name = "AnalogAGC"
            .HeaderText = "Analog AGC"
            .FlatStyle = FlatStyle.Flat
            .Width = 70
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With DigitalAGCColumn
            .Name = "DigitalAGC"
            .HeaderText = "Digital AGC"
            .FlatStyle = FlatStyle.Flat
            .Width = 70
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With DigitalWaitingTimeColumn
            .Name = "DigitalWaitingTime"
            .HeaderText = "Digital Waiting Time"
            .FlatStyle = FlatStyle.Flat
            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each Item As String() In DigitalWatingItems1.Table
                .Items.Add(Item(1))
            Next
        End With

        With DigitalThresholdModeColumn
            .Name = "DigitalThresholdMode"
            .HeaderText = "Digital Threshold Mode"
            .FlatStyle = FlatStyle.Flat
            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each Item As String() In DigitalThresholdModeItems1.Table
                .Items.Add(Item(1))
            Next
        End With

        With DigitalThresholdLevelColumn
            .Name = "DigitalThresholdLevel"
            .HeaderText = "Digital Threshold Level"
            .FlatStyle = FlatStyle.Flat
            .Width = 70
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each Item As String() In DigitalThresholdLevelItems1.Table
                .Items.Add(Item(1))
            Next
        End With

        ' The order of these adds fixes the cell positions, and it must stay in step with the
        ' value array from CommonRows.
        Columns.Add(NameColumn)
        Columns.Add(LowerColumn)
        Columns.Add(UpperColumn)
        Columns.Add(ModulationColumn)
        Columns.Add(StepColumn)
        Columns.Add(DelayColumn)
        Columns.Add(AttenuatorColumn)
        Columns.Add(BankStatusColumn)
        Columns.Add(AvoidColumn)
        Columns.Add(HoldTimeColumn)
        Columns.Add(AnalogAGCColumn)
        Columns.Add(DigitalAGCColumn)
        Columns.Add(DigitalWaitingTimeColumn)
        Columns.Add(DigitalThresholdModeColumn)
        Columns.Add(DigitalThresholdLevelColumn)

    End Sub

#Region "Columns"


    ''' <summary>
    ''' Each helper field is created once, when the grid is built. Only StepsItems1 is replaced
    ''' later, in Init.
    ''' </summary>
    Private NameItems1 As New NameItems

    Private Class NameItems
        Inherits Paramaters_TextBox
        Sub New()
            CommandTag = "LimitSearch"
            ' HpdbIndex is the field's position in the tab-split line. With the sample line in
            ' SetDefaults, position 2 holds "Name=CUSTOM1", 3 holds Lower, 4 holds Upper and 5
            ' holds Mod.
            HpdbIndex = 2
            MaxLength = 64
        End Sub
    End Class

    Private LowerItems1 As New LowerItems

    Private Class LowerItems
        Inherits Paramaters_TextBox

        Sub New()
            CommandTag = "LimitSearch"
            HpdbIndex = 3
            MaxLength = 11
        End Sub

    End Class

    Private UpperItems1 As New UpperItems

    Private Class UpperItems
        Inherits Paramaters_TextBox
        Sub New()

            CommandTag = "LimitSearch"
            HpdbIndex = 4
            MaxLength = 11
        End Sub
    End Class


    Private ModulationItems1 As New ModulationItems

    Private Class ModulationItems
        Inherits Paramaters_ComboBox

        Sub New()

            CommandTag = "LimitSearch"
            HpdbIndex = 5

            ' DefaultHpdb gives the stored value this helper uses as its default, here "AUTO" for
            ' modulation.
            DefaultHpdb = "AUTO"

            Table.Add("AUTO", "Auto")
            Table.Add("AM", "AM")
            Table.Add("NFM", "NFM")
            Table.Add("FM", "FM")
            Table.Add("WFM", "WFM")
            Table.Add("FMB", "FMB")


        End Sub

    End Class

    Private StepsItems1 As New StepsItems

    Private Class StepsItems
        Inherits Paramaters_ComboBox

        Sub New()

            CommandTag = "LimitSearch"
            HpdbIndex = 6

            DefaultHpdb = "Auto"

            ' The step list depends on the radio type at the moment of construction. A radio type
            ' not named in either case leaves Table empty, so the Step column has no choices.
            Select Case Main._RadioType

                Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.SDS100, _
                    Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS100E, _
                    Main.RadioType.SDS200E, Main.RadioType.USDS100
                    Table.Add("Auto", "Auto")
                    Table.Add("2500", "2.500")
                    Table.Add("3125", "3.125")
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

                ' This group offers the same steps as the first, except for 2.500 and 3.125, which
                ' it leaves out.
                Case Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT
                    Table.Add("Auto", "Auto")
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

            End Select



        End Sub

    End Class

    Private DelayItems1 As New DelayItems

    Private Class DelayItems
        Inherits Paramaters_ComboBox

        Sub New()

            CommandTag = "LimitSearch"
            HpdbIndex = 7
            ' The list includes negative delays of -10 and -5 seconds alongside the positive ones.
            DefaultHpdb = "2"

            Table.Add("-10", "-10 sec")
            Table.Add("-5", "-5 sec")
            Table.Add("0", "0 sec")
            Table.Add("1", "1 sec")
            Table.Add("2", "2 sec")
            Table.Add("3", "3 sec")
            Table.Add("4", "4 sec")
            Table.Add("5", "5 sec")
            Table.Add("10", "10 sec")
            Table.Add("30", "30 sec")

        End Sub
    End Class

    Private AttenuatorItems1 As New AttenuatorItems

    Private Class AttenuatorItems
        Inherits Paramaters_CheckBox

        Sub New()
            CommandTag = "LimitSearch"
            HpdbIndex = 8
            ' Checkbox helpers keep their stored value as "On" or "Off" text. Attenuator, Avoid
            ' and both AGC settings default to "Off", and Bank Status defaults to "On".
            DefaultHpdb = "Off"

        End Sub

    End Class

    Private BankStatus1 As New BankStatus

    Private Class BankStatus
        Inherits Paramaters_CheckBox

        Sub New()
            CommandTag = "LimitSearch"
            HpdbIndex = 9
            DefaultHpdb = "On"

        End Sub

    End Class

    Private Avoid1 As New Avoid

    Private Class Avoid
        Inherits Paramaters_CheckBox

        Sub New()
            CommandTag = "LimitSearch"
            HpdbIndex = 10
            DefaultHpdb = "Off"

        End Sub

    End Class

    Private HoldTimeItems1 As New HoldTimeItems

    Private Class HoldTimeItems
        Inherits Paramaters_ComboBox

        Sub New()

            CommandTag = "LimitSearch"
            ' HoldTime is at position 15, so positions 11 to 14 of the line are not edited by any
            ' column in this grid.
            HpdbIndex = 15
            DefaultHpdb = "2"

            ' This gives 256 choices, from "0 sec" to "255 sec", with "2" as the stored default.
            For I As Integer = 0 To 255
                Table.Add(I.ToString, I.ToString & " sec")
            Next

        End Sub
    End Class


    Private AnalogAGC1 As New AnalogAGC

    Private Class AnalogAGC
        Inherits Paramaters_CheckBox

        Sub New()
            CommandTag = "LimitSearch"
            HpdbIndex = 16
            DefaultHpdb = "Off"

        End Sub

    End Class

    Private DigitalAGC1 As New DigitalAGC

    Private Class DigitalAGC
        Inherits Paramaters_CheckBox

        Sub New()
            CommandTag = "LimitSearch"
            HpdbIndex = 17
            DefaultHpdb = "Off"

        End Sub

    End Class


    Private DigitalWatingItems1 As New DigitalWatingItems

    Private Class DigitalWatingItems
        Inherits Paramaters_ComboBox

        Sub New()

            CommandTag = "LimitSearch"
            HpdbIndex = 18
            ' The waiting time runs from 0 to 1000 ms in steps of 100, giving 11 choices with 400
            ' as the default.
            DefaultHpdb = "400"

            Table.Add("0", "0 ms")
            Table.Add("100", "100 ms")
            Table.Add("200", "200 ms")
            Table.Add("300", "300 ms")
            Table.Add("400", "400 ms")
            Table.Add("500", "500 ms")
            Table.Add("600", "600 ms")
            Table.Add("700", "700 ms")
            Table.Add("800", "800 ms")
            Table.Add("900", "900 ms")
            Table.Add("1000", "1000 ms")

        End Sub
    End Class

    Private DigitalThresholdModeItems1 As New DigitalThresholdModeItems

    Private Class DigitalThresholdModeItems
        Inherits Paramaters_ComboBox

        Sub New()

            CommandTag = "LimitSearch"
            HpdbIndex = 19

            ' The threshold mode offers three choices, Auto, Manual and Default, and starts as
            ' Auto.
            DefaultHpdb = "Auto"

            Table.Add("Auto", "Auto")
            Table.Add("Manual", "Manual")
            Table.Add("Default", "Default")


        End Sub

    End Class


    Private DigitalThresholdLevelItems1 As New DigitalThresholdLevelItems

    Private Class DigitalThresholdLevelItems
        Inherits Paramaters_ComboBox

        Sub New()

            CommandTag = "LimitSearch"
            HpdbIndex = 20
            ' The threshold levels cover 5 to 13, which is nine choices, and the default of "8" is
            ' one of them.
            DefaultHpdb = "8"

            Table.Add("5", "5")
            Table.Add("6", "6")
            Table.Add("7", "7")
            Table.Add("8", "8")
            Table.Add("9", "9")
            Table.Add("10", "10")
            Table.Add("11", "11")
            Table.Add("12", "12")
            Table.Add("13", "13")



        End Sub
    End Class

#End Region

End Class
