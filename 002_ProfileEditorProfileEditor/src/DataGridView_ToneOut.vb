''' <summary>
''' Shows and edits the tone-out entries of a profile as a grid, one row per tab-separated "ToneOut"
''' line. Each nested descriptor class fixes one field: its command tag, its field position in the
''' line, and either a length limit or an option table. Init builds the columns with FormatGrid,
''' then CommonRows turns each default line into the cell values of one row. Edits go the other way.
''' CellEnter saves the cell text, and CellLeave (also reached on combo or checkbox changes)
''' compares it with the new text, converts the value and calls General.FindReplaceInProfileList for
''' "ToneOutId=" plus the row number plus one. The two alert columns are buttons that open an
''' AlertOptions dialog and keep two values in one cell joined by "|". Rows must exist (Init) before
''' SetControl or SetDefaults can fill them.
''' </summary>
Public Class DataGridView_ToneOut
    Inherits DataGridView_PF

    ''' <summary>
    ''' Each nested class below describes one field of a ToneOut line. CommandTag selects the line
    ''' type for FindReplaceInProfileList. HpdbIndex is the tab-separated position that CommonRows
    ''' reads and the edit handlers write. MaxLength, where set, becomes the matching column's
    ''' MaxInputLength in FormatGrid.
    ''' </summary>
    Private Class NameItems
        Inherits Paramaters_TextBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 2
            MaxLength = 64
        End Sub
    End Class
    ''' <summary>
    ''' One instance per descriptor, shared by CommonRows, FormatGrid and the edit handlers, so each
    ''' field's tag, index and table are defined in one place only.
    ''' </summary>
    Dim NameItems1 As New NameItems
    ''' <summary>
    ''' Frequency is read with ReadFrequencyHpdb and written with WriteFrequencyHpdb rather than the
    ''' plain value methods, so the stored text and the cell text may differ; input is capped at 11
    ''' characters.
    ''' </summary>
    Private Class FrequencyItems
        Inherits Paramaters_TextBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 4
            MaxLength = 11
        End Sub
    End Class
    Dim FrequencyItems1 As New FrequencyItems
    ''' <summary>
    ''' Table keys are the stored values and the element at index 1 of each entry is the text listed
    ''' in the Modulation column; WriteValueHpdb converts the chosen text back when the cell is
    ''' left.
    ''' </summary>
    Private Class ModulationItems
        Inherits Paramaters_ComboBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 5
            DefaultHpdb = "AUTO"
            Table.Add("AUTO", "Auto")
            Table.Add("NFM", "NFM")
            Table.Add("FM", "FM")
        End Sub
    End Class
    Dim ModulationItems1 As New ModulationItems
    ''' <summary>
    ''' Tone A (field 6) and Tone B (field 7) pass through General.ConvertHpdbToneABToDisplayTone
    ''' when read and ConvertDisplayToneABToHpdbTone when written, so the grid never shows the
    ''' stored form directly.
    ''' </summary>
    Private Class ToneAItems
        Inherits Paramaters_TextBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 6
            MaxLength = 6
        End Sub
    End Class
    Dim ToneAItems1 As New ToneAItems
    Private Class ToneBItems
        Inherits Paramaters_TextBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 7
            MaxLength = 6
        End Sub
    End Class
    Dim ToneBItems1 As New ToneBItems
    ''' <summary>
    ''' Attenuator (field 8) and AnalogAGC (field 10) are checkbox fields, shown in
    ''' DMDataGridViewCheckBoxColumn columns and committed through the value-changed event.
    ''' </summary>
    Private Class AttenuatorItems
        Inherits Paramaters_CheckBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 8
            DefaultHpdb = "Off"
        End Sub
    End Class
    Dim AttenuatorItems1 As New AttenuatorItems
    ''' <summary>
    ''' Delay offers 0 to 5, 10 and 30 seconds or "Infinite"; the keys are the stored values and the
    ''' column shows the "sec" labels.
    ''' </summary>
    Private Class DelayItems
        Inherits Paramaters_ComboBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 9
            DefaultHpdb = "2"
            Table.Add("0", "0 sec")
            Table.Add("1", "1 sec")
            Table.Add("2", "2 sec")
            Table.Add("3", "3 sec")
            Table.Add("4", "4 sec")
            Table.Add("5", "5 sec")
            Table.Add("10", "10 sec")
            Table.Add("30", "30 sec")
            Table.Add("Infinite", "Infinite")
        End Sub
    End Class
    Dim DelayItems1 As New DelayItems
    Private Class AnalogAGC
        Inherits Paramaters_CheckBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 10
            DefaultHpdb = "Off"
        End Sub
    End Class
    Dim AnalogAGC1 As New AnalogAGC
    ''' <summary>
    ''' Alert tone (field 11) and alert volume (field 12) share the single "AlertTone" button cell,
    ''' stored there as "tone|volume", and are edited only through the AlertOptions dialog.
    ''' </summary>
    Private Class AlertTone
        Inherits Paramaters_ComboBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 11
            DefaultHpdb = "Off"
            Table.Add("Off", "Off")
            Table.Add("1", "1")
            Table.Add("2", "2")
            Table.Add("3", "3")
            Table.Add("4", "4")
            Table.Add("5", "5")
            Table.Add("6", "6")
            Table.Add("7", "7")
            Table.Add("8", "8")
            Table.Add("9", "9")
        End Sub
    End Class
    Dim AlertTone1 As New AlertTone
    ''' <summary>
    ''' Volume is "Auto" or a level from 1 to 15; its texts fill the dialog's second combo box.
    ''' </summary>
    Private Class AlertVolume
        Inherits Paramaters_ComboBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 12
            DefaultHpdb = "Auto"
            Table.Add("Auto", "Auto")
            Table.Add("1", "1")
            Table.Add("2", "2")
            Table.Add("3", "3")
            Table.Add("4", "4")
            Table.Add("5", "5")
            Table.Add("6", "6")
            Table.Add("7", "7")
            Table.Add("8", "8")
            Table.Add("9", "9")
            Table.Add("10", "10")
            Table.Add("11", "11")
            Table.Add("12", "12")
            Table.Add("13", "13")
            Table.Add("14", "14")
            Table.Add("15", "15")
        End Sub
    End Class
    Dim AlertVolume1 As New AlertVolume
    ''' <summary>
    ''' Alert color (field 13) and alert pattern (field 14) share the "AlertLight" button cell in
    ''' the same "color|pattern" form.
    ''' </summary>
    Private Class AlertColor
        Inherits Paramaters_ComboBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 13
            DefaultHpdb = "Off"
            Table.Add("Off", "Off")
            Table.Add("Blue", "Blue")
            Table.Add("Red", "Red")
            Table.Add("Magenta", "Magenta")
            Table.Add("Green", "Green")
            Table.Add("Cyan", "Cyan")
            Table.Add("Yellow", "Yellow")
            Table.Add("White", "White")
        End Sub
    End Class
    Dim AlertColor1 As New AlertColor
    Private Class AlertPattern
        Inherits Paramaters_ComboBox
        Sub New()
            CommandTag = "ToneOut"
            HpdbIndex = 14
            DefaultHpdb = "Off"
            Table.Add("On", "On")
            Table.Add("Slow Blink", "Slow Blink")
            Table.Add("Fast Blink", "Fast Blink")
        End Sub
    End Class
    Dim AlertPattern1 As New AlertPattern

    ''' <summary>
    ''' Clears rows and columns before FormatGrid so a second call does not duplicate columns.
    ''' Columns must exist before Rows.Add, because CommonRows returns values in column order.
    ''' </summary>
    Public Sub Init()

        Rows.Clear()
        Columns.Clear()
        FormatGrid()

        ' Every default ToneOut line becomes one row in list order. SetControl and CellLeave
        ' address row i as "ToneOutId=" i+1.
        Dim a As List(Of String) = General.FindInDefaultProfileList("ToneOut")

        For i = 0 To a.Count - 1

            ' SplitTab splits the line into its tab-separated fields; the descriptors pick their
            ' values out of this array by HpdbIndex.
            Dim b = a(i).SplitTab

            Rows.Add(CommonRows(i, b))

            ' The header uses the zero-based row index taken after the add, so the first row reads
            ' "No.0" and the third "No.2".
            Rows(Rows.Count - 1).HeaderCell.Value = "No." & (Rows.Count - 1).ToString

        Next

    End Sub
    ''' <summary>
    ''' Takes an already split line and refreshes the matching existing row; it never adds rows.
    ''' Field 1 must look like "ToneOutId=n": "ToneOutId=3" gives row index 2. Arrays of three or
    ''' fewer fields, non-numeric ids and ids outside the current rows are ignored silently.
    ''' </summary>
    Public WriteOnly Property SetControl As String()
        Set(ByVal StringArray As String())
            If StringArray.Length > 3 Then
                Dim Index As String = StringArray(1).Replace("ToneOutId=", String.Empty)
                Dim IndexNo As Integer = -1
                If IsNumeric(Index) Then
                    IndexNo = CInt(Index) - 1
                End If
                If IndexNo >= 0 AndAlso IndexNo < Rows.Count Then

                    Rows(IndexNo).SetValues(CommonRows(IndexNo, StringArray))

                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Builds the ten cell values in the exact column order FormatGrid adds them. The alert pairs
    ''' are joined with "|", for example tone "3" and volume "Auto" give "3|Auto", which
    ''' CellFormatting later renders.
    ''' </summary>
    Private Function CommonRows(Index As Integer, Array As String()) As Object()
        Dim atone As String = General.ConvertHpdbToneABToDisplayTone(ToneAItems1.ReadValueHpdb(Array))
        Dim btone As String = General.ConvertHpdbToneABToDisplayTone(ToneBItems1.ReadValueHpdb(Array))
        Return {NameItems1.ReadValueHpdb(Array),
                FrequencyItems1.ReadFrequencyHpdb(Array),
                ModulationItems1.ReadValueHpdb(Array),
                atone,
                btone,
                AttenuatorItems1.ReadValueHpdb(Array),
                DelayItems1.ReadValueHpdb(Array),
                AnalogAGC1.ReadValueHpdb(Array),
                AlertTone1.ReadValueHpdb(Array) & "|" & AlertVolume1.ReadValueHpdb(Array),
                AlertColor1.ReadValueHpdb(Array) & "|" & AlertPattern1.ReadValueHpdb(Array)}
    End Function
    ''' <summary>
    ''' Reloads the default lines into the rows through SetControl, then writes every field from
    ''' index 2 upward back into the profile list, using field 1 (the id token) as the key. Fields 0
    ''' and 1 are not rewritten.
    ''' </summary>
    Public Sub SetDefaults()

        Dim a As List(Of String) = General.FindInDefaultProfileList("ToneOut")

        For i = 0 To a.Count - 1
            Dim b = a(i).SplitTab
            SetControl = b
            For e = 2 To b.Length - 1
                General.FindReplaceInProfileList("ToneOut", b(1), e, b(e))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Cell text captured when a cell is entered; the leave and click handlers compare against it
    ''' so that unchanged values are not written back.
    ''' </summary>
    Private _BeforeLostFocusText As String
    Private Sub Me_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellEnter
        If CurrentCell.Value IsNot Nothing Then
            _BeforeLostFocusText = CurrentCell.Value.ToString
        Else
            _BeforeLostFocusText = String.Empty
        End If
    End Sub
    ''' <summary>
    ''' Handles the two button columns. Header clicks (row or column -1) are ignored, and the
    ''' snapshot is refreshed from the clicked cell before the dialog opens.
    ''' </summary>
    Private Sub Me_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellContentClick
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then

            Exit Sub

        End If
        _BeforeLostFocusText = CurrentCell.Value.ToString

        Select Case Columns(e.ColumnIndex).Name
            Case "AlertTone"
                Dim AlertToneOption As New AlertOptions
                AlertToneOption.Text = "Alert Tone Option"
                AlertToneOption.Label1.Text = "Alert Tone"
                AlertToneOption.Label2.Text = "Alert Level"
                For Each i In AlertTone1.Table

                    AlertToneOption.ComboBox1.Items.Add(i(1))

                Next
                For Each i In AlertVolume1.Table

                    AlertToneOption.ComboBox2.Items.Add(i(1))

                Next

                ' The dialog receives the current pair through Tag with "|" swapped for ",", so
                ' "3|Auto" becomes "3,Auto".
                AlertToneOption.Tag = Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("|", ",")

                If AlertToneOption.ShowDialog(Me) = DialogResult.OK Then

                    ' On OK the cell takes the two combo box texts joined by "|", in the same form
                    ' CommonRows produces.
                    Rows(e.RowIndex).Cells(e.ColumnIndex).Value = AlertToneOption.ComboBox1.Text & "|" & AlertToneOption.ComboBox2.Text

                    ' Writes only when the saved text is non-empty and differs from the new pair.
                    ' Each half is then converted and written to its own field (11 and 12) of the
                    ' row's ToneOut line.
                    If Not String.IsNullOrEmpty(_BeforeLostFocusText) Then

                        If _BeforeLostFocusText <> CurrentCell.Value.ToString Then

                            Dim CommandTag As String = String.Empty
                            Dim HpdbIndex As Integer = -1
                            Dim ValueString As String = String.Empty
                            CommandTag = AlertTone1.CommandTag
                            HpdbIndex = AlertTone1.HpdbIndex
                            ValueString = AlertTone1.WriteValueHpdb(AlertToneOption.ComboBox1.Text)

                            If CommandTag <> String.Empty Then
                                General.FindReplaceInProfileList(CommandTag, "ToneOutId=" & (e.RowIndex + 1), HpdbIndex, ValueString)
                            End If

                            CommandTag = AlertVolume1.CommandTag
                            HpdbIndex = AlertVolume1.HpdbIndex
                            ValueString = AlertVolume1.WriteValueHpdb(AlertToneOption.ComboBox2.Text)

                            If CommandTag <> String.Empty Then
                                General.FindReplaceInProfileList(CommandTag, "ToneOutId=" & (e.RowIndex + 1), HpdbIndex, ValueString)
                            End If

                        End If

                    End If

                End If
                ' Runs whether the dialog ended with OK or not, so the form is released on every
                ' path.
                AlertToneOption.Close()
                AlertToneOption.Dispose()
                AlertToneOption = Nothing
            ' Same flow as the alert tone case, for color (field 13) and pattern (field 14) in the
            ' "AlertLight" cell.
            Case "AlertLight"
                Dim AlertLightOption As New AlertOptions
                AlertLightOption.Text = "Alert Light Option"
                AlertLightOption.Label1.Text = "Alert Color"
                AlertLightOption.Label2.Text = "Alert Pattern"
                For Each i In AlertColor1.Table

                    AlertLightOption.ComboBox1.Items.Add(i(1))

                Next
                For Each i In AlertPattern1.Table

                    AlertLightOption.ComboBox2.Items.Add(i(1))

                Next

                AlertLightOption.Tag = Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Replace("|", ",")

                If AlertLightOption.ShowDialog(Me) = DialogResult.OK Then

                    Rows(e.RowIndex).Cells(e.ColumnIndex).Value = AlertLightOption.ComboBox1.Text & "|" & AlertLightOption.ComboBox2.Text

                    If Not String.IsNullOrEmpty(_BeforeLostFocusText) Then

                        If _BeforeLostFocusText <> CurrentCell.Value.ToString Then

                            Dim CommandTag As String = String.Empty
                            Dim HpdbIndex As Integer = -1
                            Dim ValueString As String = String.Empty
                            CommandTag = AlertColor1.CommandTag
                            HpdbIndex = AlertColor1.HpdbIndex
                            ValueString = AlertColor1.WriteValueHpdb(AlertLightOption.ComboBox1.Text)

                            If CommandTag <> String.Empty Then
                                General.FindReplaceInProfileList(CommandTag, "ToneOutId=" & (e.RowIndex + 1), HpdbIndex, ValueString)
                            End If

                            CommandTag = AlertPattern1.CommandTag
                            HpdbIndex = AlertPattern1.HpdbIndex
                            ValueString = AlertPattern1.WriteValueHpdb(AlertLightOption.ComboBox2.Text)

                            If CommandTag <> String.Empty Then
                                General.FindReplaceInProfileList(CommandTag, "ToneOutId=" & (e.RowIndex + 1), HpdbIndex, ValueString)
                            End If

                        End If

                    End If

                End If
                AlertLightOption.Close()
                AlertLightOption.Dispose()
                AlertLightOption = Nothing
        End Select

    End Sub
    ''' <summary>
    ''' Changes only the displayed text; the cell value stays "a|b". For example, "Off|Auto" shows
    ''' "Off", "3|7" shows "Tone=3 / Level=7", and a value without "|" shows nothing. Other columns
    ''' are left unchanged.
    ''' </summary>
    Private Sub Me_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Me.CellFormatting

        If e.Value Is Nothing Then
            Exit Sub
        End If

        Select Case Columns(e.ColumnIndex).Name

            Case "AlertTone"
                Dim tone = e.Value.ToString.Split("|"c)
                Dim o As String = String.Empty
                If tone.Length > 1 Then
                    If tone(0) = "Off" Then
                        o = "Off"
                    Else
                        o = "Tone=" & tone(0) & " / Level=" & tone(1)
                    End If
                Else

                    o = String.Empty
                End If

                e.Value = o
            ' "Blue|Slow Blink" is shown as "Blue / Slow Blink"; any value whose first part is
            ' "Off" shows just "Off".
            Case "AlertLight"
                Dim light = e.Value.ToString.Split("|"c)
                Dim t As String = String.Empty
                If light.Length > 1 Then
                    If light(0) = "Off" Then
                        t = "Off"
                    Else
                        t = light(0) & " / " & light(1)
                    End If
                Else

                    t = String.Empty
                End If

                e.Value = t
            Case Else
                Exit Sub
        End Select

        Exit Sub

    End Sub
    ''' <summary>
    ''' Commits the current cell to the profile list. A Nothing value is first turned into an empty
    ''' string so the ToString calls below cannot fail.
    ''' </summary>
    Private Sub Me_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellLeave

        If CurrentCell.Value Is Nothing Then
            CurrentCell.Value = String.Empty
        End If

        ' An empty saved text never counts as unchanged, so leaving a cell that started empty
        ' always writes. Otherwise an identical value exits with no write.
        If Not String.IsNullOrEmpty(_BeforeLostFocusText) AndAlso _BeforeLostFocusText <> String.Empty Then
            If _BeforeLostFocusText = CurrentCell.Value.ToString Then
                Exit Sub
            End If
        End If
        ' Updates the snapshot so a repeated leave of the same value (for example via the
        ' value-changed event) skips the write.
        _BeforeLostFocusText = CurrentCell.Value.ToString

        Dim CommandTag As String = String.Empty
        Dim HpdbIndex As Integer = -1
        Dim ValueString As String = String.Empty

        ' Each editable column supplies its descriptor's tag, field index and converted value.
        ' Name is stored as typed. The alert columns leave CommandTag empty, so nothing is written
        ' here because the click handler writes them.
        Select Case Columns(e.ColumnIndex).Name
            Case "Name"
                CommandTag = NameItems1.CommandTag
                HpdbIndex = NameItems1.HpdbIndex
                ValueString = CurrentCell.Value.ToString
            Case "Frequency"
                CommandTag = FrequencyItems1.CommandTag
                HpdbIndex = FrequencyItems1.HpdbIndex
                ValueString = FrequencyItems1.WriteFrequencyHpdb(CurrentCell.Value.ToString)
            Case "Modulation"
                CommandTag = ModulationItems1.CommandTag
                HpdbIndex = ModulationItems1.HpdbIndex
                ValueString = ModulationItems1.WriteValueHpdb(CurrentCell.Value.ToString)
            Case "ToneA"
                CommandTag = ToneAItems1.CommandTag
                HpdbIndex = ToneAItems1.HpdbIndex
                ValueString = General.ConvertDisplayToneABToHpdbTone(CurrentCell.Value.ToString)
            Case "ToneB"
                CommandTag = ToneBItems1.CommandTag
                HpdbIndex = ToneBItems1.HpdbIndex
                ValueString = General.ConvertDisplayToneABToHpdbTone(CurrentCell.Value.ToString)
            Case "Attenuator"
                CommandTag = AttenuatorItems1.CommandTag
                HpdbIndex = AttenuatorItems1.HpdbIndex
                ValueString = AttenuatorItems1.WriteValueHpdb(CurrentCell.Value.ToString)
            Case "Delay"
                CommandTag = DelayItems1.CommandTag
                HpdbIndex = DelayItems1.HpdbIndex
                ValueString = DelayItems1.WriteValueHpdb(CurrentCell.Value.ToString)
            Case "AnalogAGC"
                CommandTag = AnalogAGC1.CommandTag
                HpdbIndex = AnalogAGC1.HpdbIndex
                ValueString = AnalogAGC1.WriteValueHpdb(CurrentCell.Value.ToString)
            Case "AlertTone"
            Case "AlertLight"
        End Select

        ' The row index plus one gives the id, so row 0 updates the line keyed "ToneOutId=1".
        If CommandTag <> String.Empty Then
            General.FindReplaceInProfileList(CommandTag, "ToneOutId=" & (e.RowIndex + 1), HpdbIndex, ValueString)
        End If

    End Sub
    ''' <summary>
    ''' Routes combo box and checkbox changes (an event of the base grid) through the same commit
    ''' path, so they are saved without waiting for the cell to be left.
    ''' </summary>
    Private Sub Me_ComboBoxCheckBoxCellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Me.ComboBoxCheckBoxCellValueChanged
        Me_CellLeave(sender, e)
    End Sub
    ''' <summary>
    ''' Column Names must match the strings used in the Select Case blocks of the handlers, and the
    ''' add order below must match the value order returned by CommonRows.
    ''' </summary>
    Private Sub FormatGrid()

        Dim nameColumn As New DataGridViewTextBoxColumn
        Dim frequency As New DataGridViewTextBoxColumn
        Dim modulation As New DMDataGridViewComboBoxColumn
        Dim toneA As New DataGridViewTextBoxColumn
        Dim toneB As New DataGridViewTextBoxColumn
        Dim attenuator As New DMDataGridViewCheckBoxColumn
        Dim delay As New DMDataGridViewComboBoxColumn
        Dim analogAGCColumn As New DMDataGridViewCheckBoxColumn
        Dim alertToneColumn As New DataGridViewButtonColumn
        Dim alertlight As New DataGridViewButtonColumn

        With nameColumn
            .Name = "Name"
            .HeaderText = "Name"
            .Width = 200
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .MaxInputLength = NameItems1.MaxLength
        End With
        With frequency
            .Name = "Frequency"
            .HeaderText = "Frequency"
            .Width = 100
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .MaxInputLength = FrequencyItems1.MaxLength
        End With
        With modulation
            .Name = "Modulation"
            .HeaderText = "Modulation"

            .FlatStyle = FlatStyle.Flat

            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            ' The combo lists show the element at index 1 of each Table entry; CellLeave turns the
            ' selected text back into the stored key with WriteValueHpdb.
            For Each i In ModulationItems1.Table
                .Items.Add(i(1))
            Next

        End With
        With toneA
            .Name = "ToneA"
            .HeaderText = "Tone A (Hz)"
            .Width = 100
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .MaxInputLength = ToneAItems1.MaxLength
        End With
        With toneB
            .Name = "ToneB"
            .HeaderText = "Tone B (Hz)"
            .Width = 100
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .MaxInputLength = ToneBItems1.MaxLength
        End With
        With attenuator
            .Name = "Attenuator"
            .HeaderText = "Attenuator"

            .FlatStyle = FlatStyle.Flat

            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With delay
            .Name = "Delay"
            .HeaderText = "Delay"

            .FlatStyle = FlatStyle.Flat

            .Width = 80
            .SortMode = DataGridViewColumnSortMode.NotSortable
            For Each i In DelayItems1.Table
                .Items.Add(i(1))
            Next

        End With
        With analogAGCColumn
            .Name = "AnalogAGC"
            .HeaderText = "Analog AGC"

            .FlatStyle = FlatStyle.Flat

            .Width = 70
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        ' Button columns show the text that CellFormatting produces from the "a|b" value; clicking
        ' them opens AlertOptions in CellContentClick.
        With alertToneColumn
            .Name = "AlertTone"
            .HeaderText = "Alert Tone"
            .Width = 140
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With alertlight
            .Name = "AlertLight"
            .HeaderText = "Alert Light"
            .Width = 140
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With

        ' This order defines the positions CommonRows and SetValues fill, from Name through
        ' AlertLight.
        Columns.Add(nameColumn)
        Columns.Add(frequency)
        Columns.Add(modulation)
        Columns.Add(toneA)
        Columns.Add(toneB)
        Columns.Add(attenuator)
        Columns.Add(delay)
        Columns.Add(analogAGCColumn)
        Columns.Add(alertToneColumn)
        Columns.Add(alertlight)

    End Sub

End Class
