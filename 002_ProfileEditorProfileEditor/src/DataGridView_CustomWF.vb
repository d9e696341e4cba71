''' <summary>
''' Shows and edits the profile list entries filed under the "CustomWfBand" tag, one grid row per
''' entry. Init rebuilds the six columns and fills rows from the default list, and CommonRows turns
''' each tab-split entry into cell values through the nested item classes. When a cell is left or a
''' combo value changes, the new value is converted back to its stored form and written into the
''' profile entry keyed by "CWFBandId=" plus the 1-based row number. The read-only Range column is
''' derived from center frequency and span, with both ends pulled into FrequencyTable's bands.
''' SetControl and SetDefaults address rows by index, so Init must run first.
''' </summary>
Public Class DataGridView_CustomWF
  Inherits DataGridView_PF

  ' Class items
  Private NameItems1 As New NameItems
  ''' <summary>
  ''' Each nested item object carries one column's command tag, its field index in the tab-split
  ''' entry, and the conversion between stored text and display text.
  ''' </summary>
  Private CenterFrequencyItems1 As New CenterFrequencyItems
  Private ModulationItems1 As New ModulationItems
  Private StepsItems1 As New StepsItems
  Private SpanItems1 As New SpanItems

  ''' <summary>
  ''' Cell text captured on CellEnter, so that CellLeave can skip writing a value that did not
  ''' change.
  ''' </summary>
  Private _BeforeLostFocusText As String

  ' I have grown a bit weary of this code.  These are the table limits for the BCD-996.
  Private FrequencyTable As UInt32(,) = New UInteger(,) {
                         {25000000, 26964999},
                         {26965000, 27409999},
                         {27410000, 27999999},
                         {28000000, 29699999},
                         {29700000, 49999999},
                         {50000000, 53999999},
                         {54000000, 71999999},
                         {72000000, 75999999},
                         {76000000, 87999999},
                         {88000000, 107999999},
                         {108000000, 136999999},
                         {137000000, 143999999},
                         {144000000, 147999999},
                         {148000000, 150799999},
                         {150800000, 161999999},
                         {162000000, 173999999},
                         {174000000, 215999999},
                         {216000000, 224999999},
                         {225000000, 379999999},
                         {380000000, 399999999},
                         {400000000, 405999999},
                         {406000000, 419999999},
                         {420000000, 449999999},
                         {450000000, 469999999},
                         {470000000, 512000000},
                         {758000000, 787999999},
                         {788000000, 805999999},
                         {806000000, 823987500},
                         {849012500, 868987500},
                         {894012500, 960000000},
                         {1240000000, 1300000000}
                        }

  ''' <summary>
  ''' Columns are cleared as well as rows, so calling this again rebuilds the grid instead of
  ''' appending a second set of columns.
  ''' </summary>
  Sub Init()

    ' Remove all rows
    Rows.Clear()
    Columns.Clear()

    FormatGrid()

    ' Each entry is a tab-separated line: field 1 holds "CWFBandId=n", field 3 the center
    ' frequency and field 7 the span, as CommonRows and the item classes' HpdbIndex values read
    ' them.
    Dim DefaultList As List(Of String) = General.FindInDefaultProfileList("CustomWfBand")

    For index = 0 To DefaultList.Count - 1
      Dim Items() As String = DefaultList(index).SplitTab
      Rows.Add(CommonRows(index, Items))
      ' The row header shows the zero-based position, while the band id written back to the
      ' profile is one higher.
      Rows(Rows.Count - 1).HeaderCell.Value = (Rows.Count - 1).ToString
    Next
  End Sub

  ''' <summary>
  ''' Field 1 must be "CWFBandId=n" with n 1-based; "CWFBandId=3" updates row 2. Ids that are
  ''' non-numeric or fall outside the existing rows are ignored without error.
  ''' </summary>
  WriteOnly Property SetControl As String()
    Set(value As String())
      Dim InexStr As String = value(1).Replace("CWFBandId=", String.Empty)
      Dim IndexInt As Integer = -1

      If IsNumeric(InexStr) Then
        IndexInt = CInt(InexStr) - 1
      End If

      If IndexInt >= 0 AndAlso IndexInt < Rows.Count Then
        Rows(IndexInt).SetValues(CommonRows(IndexInt, value))
      End If

    End Set
  End Property

  ''' <summary>
  ''' The values are positional, so their order must match the order in which FormatGrid adds the
  ''' columns. Range is computed from raw fields 3 and 7, which are already in stored form.
  ''' </summary>
  Private Function CommonRows(ByVal Index As Integer, ByVal [Array] As String()) As Object()

    Dim Range As String = CalculateRange([Array](3), [Array](7))

    Return New Object() {
                      NameItems1.ReadValueHpdb([Array]),
                      CenterFrequencyItems1.ReadFrequencyHpdb([Array]),
                      ModulationItems1.ReadValueHpdb([Array]),
                      StepsItems1.ReadValueHpdb([Array]),
                      SpanItems1.ReadValueHpdb([Array]),
                      Range
                      }
  End Function

  ''' <summary>
  ''' For each default entry, the matching row is refreshed through SetControl, then fields 2 onward
  ''' are copied into the profile entry with the same id, so grid and profile both return to
  ''' defaults.
  ''' </summary>
  Sub SetDefaults()

    Dim DefaultList As List(Of String) = General.FindInDefaultProfileList("CustomWfBand")

    For listIndex = 0 To DefaultList.Count - 1
      Dim TempArray() As String = DefaultList(listIndex).SplitTab
      SetControl = TempArray

      For tempIndex = 2 To TempArray.Length - 1
        General.FindReplaceInProfileList("CustomWfBand", TempArray(1), tempIndex, TempArray(tempIndex))
      Next

    Next

  End Sub

  ''' <summary>
  ''' A null cell is recorded as empty text, which CellLeave treats as "always write".
  ''' </summary>
  Private Sub Me_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellEnter
    If CurrentCell.Value IsNot Nothing Then
      _BeforeLostFocusText = CurrentCell.Value.ToString
    Else
      _BeforeLostFocusText = String.Empty
    End If
  End Sub

  Private Sub Me_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Me.CellLeave

    ' A null value is replaced by empty text so the ToString calls below cannot fail.
    If CurrentCell.Value Is Nothing Then
      CurrentCell.Value = String.Empty
    End If

    ' Only non-empty text that did not change skips the write; a cell that started empty is always
    ' written, even if it is still empty.
    If Not String.IsNullOrEmpty(_BeforeLostFocusText) Then
      If _BeforeLostFocusText <> String.Empty Then
        If _BeforeLostFocusText = CurrentCell.Value.ToString Then
          Exit Sub
        End If
      End If
    End If

    ' The snapshot is refreshed, so a later leave event for the same unchanged value, such as one
    ' following a combo change, does not write it again.
    _BeforeLostFocusText = CurrentCell.Value.ToString

    Dim CommandTag As String = String.Empty
    Dim HpdbIndex As Integer = -1
    Dim HpdbString As String = String.Empty

    ' Range has no case, so CommandTag stays empty and nothing is written for it.
    Select Case Columns(e.ColumnIndex).Name

      Case "Name"
        CommandTag = NameItems1.CommandTag
        HpdbIndex = NameItems1.HpdbIndex
        HpdbString = CurrentCell.Value.ToString

      Case "CenterFrequency"
        CommandTag = CenterFrequencyItems1.CommandTag
        HpdbIndex = CenterFrequencyItems1.HpdbIndex
        ' Range is recomputed from both cells of the row in stored form, so editing either the
        ' frequency or the span keeps it current.
        HpdbString = CenterFrequencyItems1.WriteFrequencyHpdb(CurrentCell.Value.ToString)
        ' Calculate Range
        Me("Range", e.RowIndex).Value = CalculateRange(CenterFrequencyItems1.WriteFrequencyHpdb(Me("CenterFrequency", e.RowIndex).Value.ToString),
                                                       SpanItems1.WriteValueHpdb(Me("Span", e.RowIndex).Value.ToString))

      Case "Modulation"
        CommandTag = ModulationItems1.CommandTag
        HpdbIndex = ModulationItems1.HpdbIndex
        HpdbString = ModulationItems1.WriteValueHpdb(CurrentCell.Value.ToString)

      Case "Step"
        CommandTag = StepsItems1.CommandTag
        HpdbIndex = StepsItems1.HpdbIndex
        HpdbString = StepsItems1.WriteValueHpdb(CurrentCell.Value.ToString)

      Case "Span"
        CommandTag = SpanItems1.CommandTag
        HpdbIndex = SpanItems1.HpdbIndex
        HpdbString = SpanItems1.WriteValueHpdb(CurrentCell.Value.ToString)
        ' Calculate Range
        Me("Range", e.RowIndex).Value = CalculateRange(CenterFrequencyItems1.WriteFrequencyHpdb(Me("CenterFrequency", e.RowIndex).Value.ToString),
                                                       SpanItems1.WriteValueHpdb(Me("Span", e.RowIndex).Value.ToString))

    End Select

    ' Write data.
    If CommandTag <> String.Empty Then
      ' The key uses the 1-based id: row 0 updates the entry "CWFBandId=1".
      General.FindReplaceInProfileList(CommandTag,
                                      "CWFBandId=" & CStr(e.RowIndex + 1),
                                      HpdbIndex,
                                      HpdbString)
    End If

  End Sub

  ''' <summary>
  ''' Combo selections, raised by the base grid, go through the same write path, so they are saved
  ''' without waiting for the cell to be left.
  ''' </summary>
  Private Sub Me_ComboBoxCheckBoxCellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Me.ComboBoxCheckBoxCellValueChanged
    Me_CellLeave(sender, e)
  End Sub

  ''' <summary>
  ''' Each combo column lists the second string of its table entries, which is the display form, for
  ''' example "2.500" for the stored step "2500".
  ''' </summary>
  Private Sub FormatGrid()

    ' Define the Name TextBox Column
    Dim NameTextBoxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
    With NameTextBoxColumn
      .Name = "Name"
      .HeaderText = "Name"
      .Width = 200
      .SortMode = DataGridViewColumnSortMode.NotSortable
      ' Input length is capped by the item class, 64 characters for names and 11 for frequencies.
      .MaxInputLength = NameItems1.MaxLength
    End With

    ' Define the Center Frequency TextBox Column
    Dim CenterFrequencyTextBoxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
    With CenterFrequencyTextBoxColumn
      .Name = "CenterFrequency"
      .HeaderText = "Center Frequency"
      .Width = 100
      .SortMode = DataGridViewColumnSortMode.NotSortable
      .MaxInputLength = CenterFrequencyItems1.MaxLength
    End With

    ' Define the Modulation ComboBox Column
    Dim ModulationListBoxColumn As New DMDataGridViewComboBoxColumn()
    With ModulationListBoxColumn
      .Name = "Modulation"
      .HeaderText = "Modulation"
      .FlatStyle = FlatStyle.Flat
      .Width = 80
      .SortMode = DataGridViewColumnSortMode.NotSortable
      For Each Item As String() In ModulationItems1.Table
        .Items.Add(Item(1))
      Next
    End With

    ' Define the Step ComboBox Column
    Dim StepListBoxColumn As New DMDataGridViewComboBoxColumn()
    With StepListBoxColumn
      .Name = "Step"
      .HeaderText = "Step (kHz)"
      .FlatStyle = FlatStyle.Flat
      .Width = 75
      .SortMode = DataGridViewColumnSortMode.NotSortable
      For Each Item As String() In StepsItems1.Table
        .Items.Add(Item(1))
      Next
    End With

    ' Define the Span ComboBox Column
    Dim SpanListBoxColumn As New DMDataGridViewComboBoxColumn()
    With SpanListBoxColumn
      .Name = "Span"
      .HeaderText = "Span"
      .FlatStyle = FlatStyle.Flat
      .Width = 100
      .SortMode = DataGridViewColumnSortMode.NotSortable
      For Each Item As String() In SpanItems1.Table
        .Items.Add(Item(1))
      Next
    End With

    ' Define the Range TextBox Column
    Dim RangeTextBoxColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
    With RangeTextBoxColumn
      .Name = "Range"
      .HeaderText = "Range"
      .Width = 200
      .SortMode = DataGridViewColumnSortMode.NotSortable
      ' Range is derived in CommonRows and CellLeave, so it is never typed in.
      .ReadOnly = True
    End With


    Columns.Add(NameTextBoxColumn)
    Columns.Add(CenterFrequencyTextBoxColumn)
    Columns.Add(ModulationListBoxColumn)
    Columns.Add(StepListBoxColumn)
    Columns.Add(SpanListBoxColumn)
    Columns.Add(RangeTextBoxColumn)

  End Sub

  ''' <summary>
  ''' Frequency is an integer string in Hz and Span a decimal string in MHz, parsed with the
  ''' invariant culture. For frequency 100000000 and span "2.88", half the span is 1440000 Hz, which
  ''' gives 98560000 and 101440000, both inside 88000000–107999999, so the result is "98.5600 -
  ''' 101.4400 MHz". An unparsable span or any exception gives "---".
  ''' </summary>
  Private Function CalculateRange(ByVal Frequency As String, ByVal Span As String) As String

    Dim SpanInt As Decimal = 0D

    Try
      If Decimal.TryParse(Span, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, SpanInt) Then
        Dim FrequencyUInt As UInt32 = CUInt(Frequency)
        Dim SpanUInt As UInt32 = CUInt(SpanInt / 2D * 1000D * 1000D)
        Dim LowerLimit As Decimal = IsWithinLower(FrequencyUInt - SpanUInt) / 1000D / 1000D
        Dim UpperLimit As Decimal = IsWithinUpper(FrequencyUInt + SpanUInt) / 1000D / 1000D
        Return LowerLimit.ToString("F4") & " - " & UpperLimit.ToString("F4") & " MHz"
      End If
    Catch ex As Exception

    End Try

    Return "---"
  End Function

  ''' <summary>
  ''' The value is first clamped to the table's outer limits, then the rows are walked in ascending
  ''' order. A value inside a row is returned as is, and a value in a gap moves up to the start of
  ''' the next row: 520000000 becomes 758000000. A value in the last row, which the loop skips,
  ''' comes back unchanged at the end.
  ''' </summary>
  Private Function IsWithinLower(ByVal freq As UInt32) As UInt32
    freq = Math.Max(FrequencyTable(0, 0), freq)
    freq = Math.Min(FrequencyTable(FrequencyTable.GetLength(0) - 1, 1), freq)

    For index = 0 To FrequencyTable.GetLength(0) - 1 - 1
      If freq >= FrequencyTable(index, 0) AndAlso
         freq <= FrequencyTable(index, 1) Then
        Return freq
      End If

      If freq < FrequencyTable(index + 1, 0) Then
        Return FrequencyTable(index + 1, 0)
      End If

    Next

    Return freq
  End Function

  ''' <summary>
  ''' This mirrors IsWithinLower, but a value in a gap moves down to the end of the previous row, so
  ''' 520000000 becomes 512000000. Together the two functions trim a range that overlaps a gap
  ''' toward covered frequencies.
  ''' </summary>
  Private Function IsWithinUpper(ByVal freq As UInt32) As UInt32
    freq = Math.Max(FrequencyTable(0, 0), freq)
    freq = Math.Min(FrequencyTable(FrequencyTable.GetLength(0) - 1, 1), freq)

    For index = 0 To FrequencyTable.GetLength(0) - 1 - 1
      If freq >= FrequencyTable(index, 0) AndAlso
         freq <= FrequencyTable(index, 1) Then
        Return freq
      End If

      If freq < FrequencyTable(index + 1, 0) Then
        Return FrequencyTable(index, 1)
      End If

    Next

    Return freq
  End Function

  ''' <summary>
  ''' The name is stored as typed in field 2, up to 64 characters.
  ''' </summary>
  Private Class NameItems
    Inherits Paramaters_TextBox

    Sub New()
      CommandTag = "CustomWfBand"
      HpdbIndex = 2
      MaxLength = 64
    End Sub

  End Class

  ''' <summary>
  ''' The center frequency goes in field 3, stored in Hz, which is the form CalculateRange converts
  ''' to an unsigned integer.
  ''' </summary>
  Private Class CenterFrequencyItems
    Inherits Paramaters_TextBox

    Sub New()
      CommandTag = "CustomWfBand"
      HpdbIndex = 3
      MaxLength = 11
    End Sub

  End Class

  ''' <summary>
  ''' Each pair is stored form then display form. The default "AUTO" matches the stored form of the
  ''' first pair, and the value goes in field 5.
  ''' </summary>
  Private Class ModulationItems
    Inherits Paramaters_ComboBox

    Sub New()
      CommandTag = "CustomWfBand"
      HpdbIndex = 5
      DefaultHpdb = "AUTO"
      Table.Add("AUTO", "Auto")
      Table.Add("AM", "AM")
      Table.Add("NFM", "NFM")
      Table.Add("FM", "FM")
      Table.Add("WFM", "WFM")
      Table.Add("FMB", "FMB")
    End Sub

  End Class

  ''' <summary>
  ''' Steps are stored in Hz and shown in kHz to match the "Step (kHz)" header, so "8333" is shown
  ''' as "8.333". The value goes in field 6.
  ''' </summary>
  Private Class StepsItems
    Inherits Paramaters_ComboBox

    Sub New()
      CommandTag = "CustomWfBand"
      HpdbIndex = 6
      DefaultHpdb = "Auto"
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
    End Sub

  End Class

  ''' <summary>
  ''' Spans are stored in field 7 as decimal MHz strings, the form CalculateRange parses. The
  ''' display uses kHz below 1 MHz, so "0.36" is shown as "360 kHz".
  ''' </summary>
  Private Class SpanItems
    Inherits Paramaters_ComboBox

    Sub New()
      CommandTag = "CustomWfBand"
      HpdbIndex = 7
      DefaultHpdb = "2.88"

      Table.Add("0.36", "360 kHz")
      Table.Add("0.72", "720 kHz")
      Table.Add("1.44", "1.44 MHz")
      Table.Add("2.88", "2.88 MHz")
      Table.Add("5.76", "5.76 MHz")
      Table.Add("8.64", "8.64 MHz")
      Table.Add("17.28", "17.28 MHz")

    End Sub

  End Class

End Class
