''' <summary>
''' Edits the discovery session lines held in Main.DisList as grid rows, showing either the
''' ConvDiscovery lines or the TrunkDiscovery lines, depending on the mode set in Init. Init must
''' run first: it builds the columns for that mode and points the shared item objects at the field
''' positions of that line layout. SetControl then loads the matching lines into rows, with each
''' item object turning a file field into display text. A single cell edit is written straight back
''' into its line when the cell is left. Add, delete, move and sort rebuild the whole list from the
''' grid in row order.
''' </summary>
Public Class DataGridView_Discovery
	Inherits DataGridView_PF

#Region "Definition"

	''' <summary>
	''' Cell text captured when a cell is entered. CellLeave compares against it to skip unchanged
	''' cells, and restores it when a name is rejected.
	''' </summary>
	Private BeforeLostFocusText As String
	''' <summary>
	''' Comma-separated template that AddRows turns into tab fields. The positions match the
	''' conventional HpdbIndex values: name 2, lower 3, upper 4, modulation 5, step 6, delay 7,
	''' logging 8, compare 9, duration 10, time-out 11, auto store 12.
	''' </summary>
	Private DefaultConvLine As String = "ConvDiscovery,,Session_000_,0,0,AUTO,Auto,2,All,On,30,0,Off"
	''' <summary>
	''' Trunk template with 15 fields: name 2, delay 3, logging 4, compare 5, duration 6, fields 7
	''' to 12 empty, time-out 13, auto store 14. These positions match the HpdbIndex values Init
	''' assigns in trunking mode.
	''' </summary>
	Private DefaultTrunkLine As String = "TrunkDiscovery,,Session_0001,2,All,On,30,,,,,,,0,Off"
	''' <summary>
	''' Chosen by Init. It picks which tag's lines are read and written, which columns exist and
	''' which field positions the item objects use.
	''' </summary>
	Private Trunking As Boolean = False

	''' <summary>
	''' One converter object per column. Each holds the line tag and the field position it reads and
	''' writes. Init rewrites the tag and position of most of them when the mode changes, since the
	''' same objects serve both layouts.
	''' </summary>
	Private NameItems1 As New NameItems
	Private LowerItems1 As New LowerItems
	Private UpperItems1 As New UpperItems
	Private ModulationItems1 As New ModulationItems
	Private StepsItems1 As New StepsItems
	Private DelayItems1 As New DelayItems
	Private LoggingItems1 As New LoggingItems
	Private CompareDBItems1 As New CompareDBItems
	Private DurationItems1 As New DurationItems
	Private TimeOutItems1 As New TimeOutItems
	Private AutoStoreItems1 As New AutoStoreItems

#End Region

	''' <summary>
	''' Must run before SetControl, because SetControl, UpdateList and CellLeave all depend on the
	''' columns and field positions set here.
	''' </summary>
	Public Sub Init(Trunking As Boolean)

		Me.Trunking = Trunking
		Rows.Clear()
		Columns.Clear()

		If Trunking = False Then

			' Rebuilt so the step table is filled again from the current Main._RadioType, which
			' StepsItems reads only in its constructor.
			StepsItems1 = New StepsItems

			' Name keeps field 2 in both layouts, so only its tag is changed. Lower, Upper and
			' Modulation keep their constructor values because they exist only in conventional
			' mode.
			FormatGridConventional()
			NameItems1.CommandTag = "ConvDiscovery"
			DelayItems1.CommandTag = "ConvDiscovery"
			DelayItems1.HpdbIndex = 7
			LoggingItems1.CommandTag = "ConvDiscovery"
			LoggingItems1.HpdbIndex = 8
			CompareDBItems1.CommandTag = "ConvDiscovery"
			CompareDBItems1.HpdbIndex = 9
			DurationItems1.CommandTag = "ConvDiscovery"
			DurationItems1.HpdbIndex = 10
			TimeOutItems1.CommandTag = "ConvDiscovery"
			TimeOutItems1.HpdbIndex = 11
			AutoStoreItems1.CommandTag = "ConvDiscovery"
			AutoStoreItems1.HpdbIndex = 12

		Else

			' In the trunk layout, delay to duration sit at fields 3 to 6 and time-out and auto
			' store at 13 and 14, matching DefaultTrunkLine and the line UpdateList writes.
			FormatGridTrunking()
			NameItems1.CommandTag = "TrunkDiscovery"
			DelayItems1.CommandTag = "TrunkDiscovery"
			DelayItems1.HpdbIndex = 3
			LoggingItems1.CommandTag = "TrunkDiscovery"
			LoggingItems1.HpdbIndex = 4
			CompareDBItems1.CommandTag = "TrunkDiscovery"
			CompareDBItems1.HpdbIndex = 5
			DurationItems1.CommandTag = "TrunkDiscovery"
			DurationItems1.HpdbIndex = 6
			TimeOutItems1.CommandTag = "TrunkDiscovery"
			TimeOutItems1.HpdbIndex = 13
			AutoStoreItems1.CommandTag = "TrunkDiscovery"
			AutoStoreItems1.HpdbIndex = 14

		End If

	End Sub

	''' <summary>
	''' Rebuilds the rows from Main.DisList. A line is used only if its first field is the current
	''' mode's tag and it has enough fields: more than 12 for conventional (13 fields), more than 14
	''' for trunking (15 fields). Shorter lines are skipped without notice.
	''' </summary>
	Public Sub SetControl()

		Dim LineItems() As String

		Rows.Clear()

		For Each Line As String In Main.DisList

			LineItems = Line.SplitTab

			If Trunking = False AndAlso LineItems(0) = "ConvDiscovery" Then

				If LineItems.Length > 12 Then

					' The argument order must match the column order built in
					' FormatGridConventional.
					Rows.Add(NameItems1.ReadValueHpdb(LineItems), LowerItems1.ReadFrequencyHpdb(LineItems), UpperItems1.ReadFrequencyHpdb(LineItems), ModulationItems1.ReadValueHpdb(LineItems), StepsItems1.ReadValueHpdb(LineItems), DelayItems1.ReadValueHpdb(LineItems), LoggingItems1.ReadValueHpdb(LineItems), CompareDBItems1.ReadValueHpdb(LineItems), DurationItems1.ReadValueHpdb(LineItems), TimeOutItems1.ReadValueHpdb(LineItems), AutoStoreItems1.ReadValueHpdb(LineItems))
					' Labels only the row just added, so headers run 0, 1, 2 in load order.
					UpdateRowheaders(False)

				End If

			ElseIf Trunking AndAlso LineItems(0) = "TrunkDiscovery" Then

				If LineItems.Length > 14 Then

					' The argument order must match the column order built in FormatGridTrunking.
					Rows.Add(NameItems1.ReadValueHpdb(LineItems), DelayItems1.ReadValueHpdb(LineItems), LoggingItems1.ReadValueHpdb(LineItems), CompareDBItems1.ReadValueHpdb(LineItems), DurationItems1.ReadValueHpdb(LineItems), TimeOutItems1.ReadValueHpdb(LineItems), AutoStoreItems1.ReadValueHpdb(LineItems))
					UpdateRowheaders(False)

				End If

			End If
		Next

		' Clears the default selection of the first cell after loading.
		If RowCount > 0 Then Item(0, 0).Selected = False
		' The first cell can be entered before its value is set, so the entry value is taken here.
		If CurrentCell IsNot Nothing Then BeforeLostFocusText = CurrentCell.Value.ToString

	End Sub

	''' <summary>
	''' Appends one row built from the default template under a fresh session name, then rewrites
	''' Main.DisList so the new line exists at the matching position. Without that rewrite, a later
	''' CellLeave would find no line for the row.
	''' </summary>
	Public Sub AddRows()

		Dim Items() As String
		Dim NewName As String
		Dim UsedNames As List(Of String)

		' Commits any pending cell edit so the name scan and the list rewrite see current values.
		EndEdit()

		' Caps the grid at 128 sessions. Counts of 128 or more refuse the add.
		If Rows.Count >= 128 Then
			General.Message(Me, "Max Session are 128")
			Exit Sub
		End If

		If Trunking = False Then

			' Turns the comma template into an array indexed like a real file line, so the item
			' readers find their fields at their HpdbIndex positions.
			Items = DefaultConvLine.Replace(",", Chr(9)).SplitTab
			UsedNames = New List(Of String)

			For Each R As DataGridViewRow In Rows
				UsedNames.Add(R.Cells(0).Value.ToString)
			Next

			' Every name now in column 0 is passed so the new name differs from all of them.
			NewName = General.CreatNewName(UsedNames, "Session", "_"c)
			Items(2) = NewName

			' Column 0 takes NewName directly. The other columns are read from the template fields
			' by each item's current field position.
			Rows.Add(NewName, LowerItems1.ReadFrequencyHpdb(Items), UpperItems1.ReadFrequencyHpdb(Items), ModulationItems1.ReadValueHpdb(Items), StepsItems1.ReadValueHpdb(Items), DelayItems1.ReadValueHpdb(Items), LoggingItems1.ReadValueHpdb(Items), CompareDBItems1.ReadValueHpdb(Items), DurationItems1.ReadValueHpdb(Items), TimeOutItems1.ReadValueHpdb(Items), AutoStoreItems1.ReadValueHpdb(Items))

		ElseIf Trunking = True Then

			Items = DefaultTrunkLine.Replace(",", Chr(9)).SplitTab
			UsedNames = New List(Of String)

			For Each R As DataGridViewRow In Rows
				UsedNames.Add(R.Cells(0).Value.ToString)
			Next

			NewName = General.CreatNewName(UsedNames, "Session", "_"c)
			Items(2) = NewName

			' Only the seven trunk columns are filled, so Lower, Upper, Modulation and Step play
			' no part in trunk rows.
			Rows.Add(NewName, DelayItems1.ReadValueHpdb(Items), LoggingItems1.ReadValueHpdb(Items), CompareDBItems1.ReadValueHpdb(Items), DurationItems1.ReadValueHpdb(Items), TimeOutItems1.ReadValueHpdb(Items), AutoStoreItems1.ReadValueHpdb(Items))

		End If

		If CurrentCell IsNot Nothing Then BeforeLostFocusText = CurrentCell.Value.ToString
		' Labels the appended last row with its index, for example "5" when the grid now has six
		' rows.
		UpdateRowheaders(False)
		UpdateList()

	End Sub

	''' <summary>
	''' Rebuilds Main.DisList from scratch. It writes the two header lines, then all ConvDiscovery
	''' lines, then all TrunkDiscovery lines. The current mode's lines come from the grid in row
	''' order, and the other mode's lines are copied unchanged. Any other line is not carried over.
	''' Grid row n therefore always matches the (n+1)th line of its tag, which
	''' FindReplaceInDiscoveryList relies on.
	''' </summary>
	Private Sub UpdateList()

		Dim CheckSum As Long
		Dim ConvList As List(Of String)
		Dim TrunkList As List(Of String)
		Dim HomeList As List(Of String)

		' A hash of the list before the rebuild. The profile is flagged only when the rebuilt list
		' hashes differently, so a rebuild that changes nothing leaves it unflagged.
		CheckSum = General.GetHashCodeList(Main.DisList)

		If Trunking = False Then
			ConvList = New List(Of String)

			For Each R As DataGridViewRow In Rows
				' Writes 13 fields: tag, an empty field 1, the name, then each column converted
				' back to file text by its item object, in the field order of DefaultConvLine.
				ConvList.Add("ConvDiscovery" & Chr(9) & Chr(9) &
							 R.Cells("Name").Value.ToString & Chr(9) &
							 LowerItems1.WriteFrequencyHpdb(R.Cells("Lower").Value.ToString) & Chr(9) &
							 UpperItems1.WriteFrequencyHpdb(R.Cells("Upper").Value.ToString) & Chr(9) &
							 ModulationItems1.WriteValueHpdb(R.Cells("Modulation").Value.ToString) & Chr(9) &
							 StepsItems1.WriteValueHpdb(R.Cells("Step").Value.ToString) & Chr(9) &
							 DelayItems1.WriteValueHpdb(R.Cells("Delay").Value.ToString) & Chr(9) &
							 LoggingItems1.WriteValueHpdb(R.Cells("Logging").Value.ToString) & Chr(9) &
							 CompareDBItems1.WriteValueHpdb(R.Cells("CompareDB").Value.ToString) & Chr(9) &
							 DurationItems1.WriteValueHpdb(R.Cells("Duration").Value.ToString) & Chr(9) &
							 TimeOutItems1.WriteValueHpdb(R.Cells("TimeOutTimer").Value.ToString) & Chr(9) &
							 AutoStoreItems1.WriteValueHpdb(R.Cells("AutoStore").Value.ToString))
			Next

			TrunkList = New List(Of String)

			For Each Line As String In Main.DisList
				If Line.StartsWith("TrunkDiscovery") Then
					TrunkList.Add(Line)
				End If
			Next

			' The new order is the two header lines, then ConvDiscovery lines in grid order, then
			' the TrunkDiscovery lines already present, in their existing order.
			Main.DisList.Clear()
			Main.DisList.Add("TargetModel" & Chr(9) & "BCDx36HP")
			Main.DisList.Add("FormatVersion" & Chr(9) & "1.00")
			Main.DisList.AddRange(ConvList.ToArray)
			Main.DisList.AddRange(TrunkList.ToArray)

		ElseIf Trunking = True Then
			TrunkList = New List(Of String)

			For Each R As DataGridViewRow In Rows
				' Writes 15 fields. After duration at field 6, seven tabs leave fields 7 to 12
				' empty and put time-out at 13 and auto store at 14, matching the trunk HpdbIndex
				' values. Whatever a trunk line held in fields 7 to 12 is written back empty.
				TrunkList.Add("TrunkDiscovery" & Chr(9) & Chr(9) &
							  R.Cells("Name").Value.ToString & Chr(9) &
							  DelayItems1.WriteValueHpdb(R.Cells("Delay").Value.ToString) & Chr(9) &
							  LoggingItems1.WriteValueHpdb(R.Cells("Logging").Value.ToString) & Chr(9) &
							  CompareDBItems1.WriteValueHpdb(R.Cells("CompareDB").Value.ToString) & Chr(9) &
							  DurationItems1.WriteValueHpdb(R.Cells("Duration").Value.ToString) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) &
							  TimeOutItems1.WriteValueHpdb(R.Cells("TimeOutTimer").Value.ToString) & Chr(9) &
							  AutoStoreItems1.WriteValueHpdb(R.Cells("AutoStore").Value.ToString))
			Next

			HomeList = New List(Of String)

			' The conventional lines are kept as they stand and placed ahead of the rebuilt trunk
			' lines, so the order of the two tags is the same in both modes.
			For Each Line As String In Main.DisList
				If Line.StartsWith("ConvDiscovery") Then
					HomeList.Add(Line)
				End If
			Next

			Main.DisList.Clear()
			Main.DisList.Add("TargetModel" & Chr(9) & "BCDx36HP")
			Main.DisList.Add("FormatVersion" & Chr(9) & "1.00")
			Main.DisList.AddRange(HomeList.ToArray)
			Main.DisList.AddRange(TrunkList.ToArray)

		End If

		If CheckSum <> General.GetHashCodeList(Main.DisList) Then
			Main.ProfileModified = True
			Main.fMain.UpdateCaption()
		End If

	End Sub

	''' <summary>
	''' Deletes the selected rows after confirmation, renumbers every header and rewrites the list.
	''' </summary>
	Public Sub Delete()

		EndEdit()

		If SelectedCells.Count = 0 Then
			General.Message(Me, "No rows selected")
			Exit Sub
		End If

		If MyMessageBox.Show(Me, "Remove selected rows", "Profile Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

			' Walks from the last row to the first so that removing row n does not shift the rows
			' still to be checked.
			For n As Integer = Rows.Count - 1 To 0 Step -1
				If Rows(n).Selected Then
					Rows.RemoveAt(n)
				End If
			Next

			UpdateRowheaders(True)

			UpdateList()

		End If

	End Sub

	''' <summary>
	''' Moves every row holding a selected cell up one place as a block, keeping the selection on
	''' the moved rows.
	''' </summary>
	Public Sub MoveUp()

		EndEdit()

		If SelectedCells.Count <= 0 Then

			General.Message(Me, "No rows selected")
			Exit Sub

		Else

			Dim RowIndex As New List(Of Integer)
			Dim MovedRow As DataGridViewRow

			' Several selected cells can share a row, so each row index is added only once.
			For Each Cell As DataGridViewCell In SelectedCells
				If RowIndex.IndexOf(Cell.RowIndex) < 0 Then RowIndex.Add(Cell.RowIndex)
			Next

			RowIndex.Sort()

			' If the top row is in the selection, nothing moves, so the block keeps its shape.
			If RowIndex(0) = 0 Then Exit Sub

			' Ascending order matters. With rows 2 and 3 selected, row 2 goes to 1, and then row 3
			' goes into the vacated slot 2, so the pair stays adjacent.
			For Each n As Integer In RowIndex
				MovedRow = Rows(n)
				Rows.Remove(MovedRow)
				Rows.Insert(n - 1, MovedRow)
			Next

			' Clearing the current cell drops the old selection focus before the moved rows are
			' reselected at their new indices (each old index minus one).
			CurrentCell = Nothing

			For Each y As Integer In RowIndex
				Rows(y - 1).Selected = True
			Next

			UpdateRowheaders(True)

			UpdateList()

		End If

	End Sub

	''' <summary>
	''' Mirror of MoveUp. It shifts the selected rows down one place, unless the last row is among
	''' them.
	''' </summary>
	Public Sub MoveDown()

		EndEdit()

		If SelectedCells.Count <= 0 Then

			General.Message(Me, "No rows selected")
			Exit Sub

		Else

			Dim RowIndex As New List(Of Integer)
			Dim MovedRowIndex As Integer
			Dim MovedRow As DataGridViewRow

			For Each Cell As DataGridViewCell In SelectedCells
				If RowIndex.IndexOf(Cell.RowIndex) < 0 Then RowIndex.Add(Cell.RowIndex)
			Next

			RowIndex.Sort()

			If RowIndex(RowIndex.Count - 1) >= Rows.Count - 1 Then Exit Sub

			' Descending order matters. With rows 1 and 2 of five selected, row 2 goes to 3 first,
			' and then row 1 goes to 2, so neither move overwrites the other.
			For n As Integer = RowIndex.Count - 1 To 0 Step -1
				MovedRowIndex = RowIndex(n)
				MovedRow = Rows(MovedRowIndex)
				Rows.Remove(MovedRow)
				Rows.Insert(MovedRowIndex + 1, MovedRow)
			Next

			CurrentCell = Nothing

			For Each y As Integer In RowIndex
				' Reselects each moved row at its old index plus one.
				Rows(y + 1).Selected = True
			Next

			UpdateRowheaders(True)

			UpdateList()

		End If

	End Sub

	''' <summary>
	''' Asks the sort dialog for conditions over the column header texts and sorts the rows with
	''' them. It then renumbers the headers and writes the new order into Main.DisList.
	''' </summary>
	Public Sub SortGrid()

		Dim ColumnNames As New List(Of String)
		Dim SortBox As FrmSortDialogBox
		Dim Result As DialogResult
		Dim SortConditions As List(Of SortRequest)

		EndEdit()

		For Each Column As DataGridViewColumn In Columns
			ColumnNames.Add(Column.HeaderText)
		Next

		SortBox = New FrmSortDialogBox(ColumnNames)

		Result = SortBox.ShowDialog()

		' A cancelled dialog is disposed and the grid is left unchanged.
		If Result <> DialogResult.OK Then
			SortBox.Dispose()
			Exit Sub
		End If

		' The conditions are read before the dialog is disposed.
		SortConditions = SortBox.SortConditions
		SortBox.Dispose()

		For Each NewSort As SortRequest In SortConditions
			' Each condition resolves its column index against this grid, whose columns differ
			' between the two modes.
			NewSort.SetupColumnIndex(Me)
		Next

		Sort(New DataGridViewComparer(SortConditions))

		UpdateRowheaders(True)

		UpdateList()

	End Sub

	''' <summary>
	''' With All False, only the last row is labelled with its index, which suits a single append
	''' and needs at least one row. With All True, every row is relabelled 0 to Count-1, as needed
	''' after removals or reordering.
	''' </summary>
	Private Sub UpdateRowheaders(All As Boolean)

		If All = False Then
			Rows(Rows.Count - 1).HeaderCell.Value = (Rows.Count - 1).ToString
		Else
			For n As Integer = Rows.Count - 1 To 0 Step -1
				Rows(n).HeaderCell.Value = n.ToString
			Next
		End If

	End Sub

	Private Sub Me_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellEnter
		' A cell with no value records an empty entry text. This makes CellLeave always process
		' that cell.
		If CurrentCell.Value IsNot Nothing Then BeforeLostFocusText = CurrentCell.Value.ToString Else BeforeLostFocusText = String.Empty
	End Sub

	''' <summary>
	''' Public and also called for combo and check box value changes, so a new choice is written to
	''' the list at once rather than only when focus leaves.
	''' </summary>
	Public Sub Me_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellLeave

		If Me Is Nothing OrElse CurrentCell Is Nothing Then Exit Sub

		' An empty cell is given an empty string so the conversions below always have text.
		If CurrentCell.Value Is Nothing Then CurrentCell.Value = String.Empty

		' Skips the write when the text matches a non-empty entry text. An empty entry text never
		' skips.
		If Not String.IsNullOrEmpty(BeforeLostFocusText) AndAlso BeforeLostFocusText <> String.Empty AndAlso BeforeLostFocusText = CurrentCell.Value.ToString Then Exit Sub

		Dim Col As Integer = CurrentCell.ColumnIndex
		Dim Row As Integer = CurrentCell.RowIndex

		Dim CommandTag As String = String.Empty
		Dim HpdbIndex As Integer = -1
		Dim Value As String = String.Empty

		' Maps the cell's column name to its item object, giving the line tag, the field position
		' and the value in file form. The names must match those set in FormatGridConventional and
		' FormatGridTrunking.
		Select Case Columns(Col).Name
			Case "Name"
				CommandTag = NameItems1.CommandTag
				HpdbIndex = NameItems1.HpdbIndex
				Value = CurrentCell.Value.ToString

				' A blank or whitespace-only name is refused and the entry text put back.
				If Value.Trim = String.Empty Then
					General.Message(Me, "Name can't be empty")
					CurrentCell.Value = BeforeLostFocusText
					Exit Sub
				Else
					For Each Line As String In Main.DisList
						Dim LineItems() As String = Line.SplitTab
						If LineItems.Length > 2 Then
							' Names are compared in their ReplaceNoSpacesToLower form against
							' field 2 of each line with the same tag. The check is skipped when
							' the new name matches the old one in that form, so a row can keep its
							' own name. For example, changing "Session_1" to "session_1" passes
							' the check.
							If LineItems(0) = CommandTag AndAlso Value.ReplaceNoSpacesToLower = LineItems(2).ReplaceNoSpacesToLower AndAlso BeforeLostFocusText.ReplaceNoSpacesToLower <> Value.ReplaceNoSpacesToLower Then
								General.Message(Me, "Name already taken")
								CurrentCell.Value = BeforeLostFocusText
								Exit Sub
							End If
						End If
					Next
				End If

			Case "Lower"
				CommandTag = LowerItems1.CommandTag
				HpdbIndex = LowerItems1.HpdbIndex
				' Frequencies are converted by WriteFrequencyHpdb, while combo and check values
				' use WriteValueHpdb.
				Value = LowerItems1.WriteFrequencyHpdb(CurrentCell.Value.ToString)

			Case "Upper"
				CommandTag = UpperItems1.CommandTag
				HpdbIndex = UpperItems1.HpdbIndex
				Value = UpperItems1.WriteFrequencyHpdb(CurrentCell.Value.ToString)

			Case "Modulation"
				CommandTag = ModulationItems1.CommandTag
				HpdbIndex = ModulationItems1.HpdbIndex
				Value = ModulationItems1.WriteValueHpdb(CurrentCell.Value.ToString)

			Case "Step"
				CommandTag = StepsItems1.CommandTag
				HpdbIndex = StepsItems1.HpdbIndex
				Value = StepsItems1.WriteValueHpdb(CurrentCell.Value.ToString)

			Case "Delay"
				CommandTag = DelayItems1.CommandTag
				HpdbIndex = DelayItems1.HpdbIndex
				Value = DelayItems1.WriteValueHpdb(CurrentCell.Value.ToString)

			Case "Logging"
				CommandTag = LoggingItems1.CommandTag
				HpdbIndex = LoggingItems1.HpdbIndex
				Value = LoggingItems1.WriteValueHpdb(CurrentCell.Value.ToString)

			Case "CompareDB"
				CommandTag = CompareDBItems1.CommandTag
				HpdbIndex = CompareDBItems1.HpdbIndex
				Value = CompareDBItems1.WriteValueHpdb(CurrentCell.Value.ToString)

			Case "Duration"
				CommandTag = DurationItems1.CommandTag
				HpdbIndex = DurationItems1.HpdbIndex
				Value = DurationItems1.WriteValueHpdb(CurrentCell.Value.ToString)

			Case "TimeOutTimer"
				CommandTag = TimeOutItems1.CommandTag
				HpdbIndex = TimeOutItems1.HpdbIndex
				Value = TimeOutItems1.WriteValueHpdb(CurrentCell.Value.ToString)

			Case "AutoStore"
				CommandTag = AutoStoreItems1.CommandTag
				HpdbIndex = AutoStoreItems1.HpdbIndex
				Value = AutoStoreItems1.WriteValueHpdb(CurrentCell.Value.ToString)

		End Select

		' The value written becomes the entry value, so leaving the same cell again is no change.
		BeforeLostFocusText = CurrentCell.Value.ToString
		' CommandTag stays empty only for a column name not listed above, and then nothing is
		' written.
		If CommandTag <> String.Empty Then
			FindReplaceInDiscoveryList(CommandTag, Row, HpdbIndex, Value)
		End If

	End Sub

	''' <summary>
	''' Finds the line for grid row RowIndex by counting lines of the current mode's tag, and puts
	''' Value into field HpdbIndex. Lines are counted by mode: RowIndex 1 selects the second
	''' ConvDiscovery line in conventional mode. This works only while the list order matches the
	''' grid order, which UpdateList keeps.
	''' </summary>
	Private Sub FindReplaceInDiscoveryList(CommandTag As String, RowIndex As Integer, HpdbIndex As Integer, Value As String)

		Dim Modified As Boolean = False
		Dim n As Integer

		For Index As Integer = 0 To Main.DisList.Count - 1

			If (Trunking = False AndAlso Main.DisList(Index).StartsWith("ConvDiscovery")) OrElse (Trunking = True AndAlso Main.DisList(Index).StartsWith("TrunkDiscovery")) Then
				n += 1

				If n = RowIndex + 1 Then
					Dim ConvItems() As String = Main.DisList(Index).SplitTab
					' A line with too few fields for the position is left unchanged.
					If ConvItems.Length > HpdbIndex Then
						' The profile is flagged only when the stored field actually differs from
						' the new value.
						If ConvItems(HpdbIndex) <> Value Then Modified = True
						ConvItems(HpdbIndex) = Value
						' The fields are rejoined with tabs, so the line keeps the same field
						' count it had.
						Main.DisList(Index) = String.Join(Chr(9), ConvItems)
					End If
				End If

			End If

		Next

		If Modified = True Then
			Main.ProfileModified = True
			Main.fMain.UpdateCaption()
		End If

	End Sub

	Private Sub Me_ComboBoxCheckBoxCellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Me.ComboBoxCheckBoxCellValueChanged
		Me_CellLeave(sender, e)
	End Sub

	''' <summary>
	''' Builds the eleven conventional columns. Their order must match the Rows.Add arguments in
	''' SetControl and AddRows, and their Name values are the keys used by UpdateList and CellLeave.
	''' </summary>
	Private Sub FormatGridConventional()

		Dim NameBox As New DataGridViewTextBoxColumn
		Dim LowBox As New DataGridViewTextBoxColumn
		Dim UpBox As New DataGridViewTextBoxColumn
		Dim ModuCombo As New DMDataGridViewComboBoxColumn
		Dim StepCombo As New DMDataGridViewComboBoxColumn
		Dim DelayCombo As New DMDataGridViewComboBoxColumn
		Dim LoggingCombo As New DMDataGridViewComboBoxColumn
		Dim CompareDBCheck As New DMDataGridViewCheckBoxColumn
		Dim DurationCombo As New DMDataGridViewComboBoxColumn
		Dim TimeOutCombo As New DMDataGridViewComboBoxColumn
		Dim AutoStoreCheck As New DMDataGridViewCheckBoxColumn

		With NameBox
			.Name = "Name"
			.HeaderText = "Discovery Name"
			.Width = 200
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.MaxInputLength = NameItems1.MaxLength
		End With

		With LowBox
			.Name = "Lower"
			.HeaderText = "Lower"
			.Width = 100
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.MaxInputLength = LowerItems1.MaxLength
		End With

		With UpBox
			.Name = "Upper"
			.HeaderText = "Upper"
			.Width = 100
			.SortMode = DataGridViewColumnSortMode.NotSortable
		End With

		With ModuCombo
			.Name = "Modulation"
			.HeaderText = "Modulation"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			' Each combo lists element 1 of every table entry, which is the display text given as
			' the second argument of Table.Add.
			For Each TableItem As String() In ModulationItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With StepCombo
			.Name = "Step"
			.HeaderText = "Step (kHz)"
			.FlatStyle = FlatStyle.Flat
			.Width = 75
			.SortMode = DataGridViewColumnSortMode.NotSortable
			For Each TableItem As String() In StepsItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With DelayCombo
			.Name = "Delay"
			.HeaderText = "Delay"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			For Each TableItem As String() In DelayItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With LoggingCombo
			.Name = "Logging"
			.HeaderText = "Logging"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			For Each TableItem As String() In LoggingItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With CompareDBCheck
			.Name = "CompareDB"
			.HeaderText = "Compare DB"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		End With

		With DurationCombo
			.Name = "Duration"
			.HeaderText = "Duration"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			For Each TableItem As String() In DurationItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With TimeOutCombo
			.Name = "TimeOutTimer"
			.HeaderText = "Time-Out Timer"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
			For Each TableItem As String() In TimeOutItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With AutoStoreCheck
			.Name = "AutoStore"
			.HeaderText = "Auto Store"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		End With

		Columns.Add(NameBox)
		Columns.Add(LowBox)
		Columns.Add(UpBox)
		Columns.Add(ModuCombo)
		Columns.Add(StepCombo)
		Columns.Add(DelayCombo)
		Columns.Add(LoggingCombo)
		Columns.Add(CompareDBCheck)
		Columns.Add(DurationCombo)
		Columns.Add(TimeOutCombo)
		Columns.Add(AutoStoreCheck)

	End Sub

	''' <summary>
	''' Builds the seven trunk columns in the same order as the trunk Rows.Add calls. The names
	''' match those of the conventional layout, so UpdateList and CellLeave address them the same
	''' way.
	''' </summary>
	Private Sub FormatGridTrunking()

		Dim NameBox As New DataGridViewTextBoxColumn
		Dim DelayCombo As New DMDataGridViewComboBoxColumn
		Dim LoggingCombo As New DMDataGridViewComboBoxColumn
		Dim CompareDBCheck As New DMDataGridViewCheckBoxColumn
		Dim DurationCombo As New DMDataGridViewComboBoxColumn
		Dim TimeOutCombo As New DMDataGridViewComboBoxColumn
		Dim AutoStoreCheck As New DMDataGridViewCheckBoxColumn

		With NameBox
			.Name = "Name"
			.HeaderText = "Discovery Name"
			.Width = 200
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.MaxInputLength = NameItems1.MaxLength
		End With

		With DelayCombo
			.Name = "Delay"
			.HeaderText = "Delay"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			For Each TableItem As String() In DelayItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With LoggingCombo
			.Name = "Logging"
			.HeaderText = "Logging"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			For Each TableItem As String() In LoggingItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With CompareDBCheck
			.Name = "CompareDB"
			.HeaderText = "Compare DB"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		End With

		With DurationCombo
			.Name = "Duration"
			.HeaderText = "Duration"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			For Each TableItem As String() In DurationItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With TimeOutCombo
			.Name = "TimeOutTimer"
			.HeaderText = "Time-Out Timer"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
			For Each TableItem As String() In TimeOutItems1.Table
				.Items.Add(TableItem(1))
			Next
		End With

		With AutoStoreCheck
			.Name = "AutoStore"
			.HeaderText = "Auto Store"
			.FlatStyle = FlatStyle.Flat
			.Width = 80
			.SortMode = DataGridViewColumnSortMode.NotSortable
			.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		End With

		Columns.Add(NameBox)
		Columns.Add(DelayCombo)
		Columns.Add(LoggingCombo)
		Columns.Add(CompareDBCheck)
		Columns.Add(DurationCombo)
		Columns.Add(TimeOutCombo)
		Columns.Add(AutoStoreCheck)

	End Sub

#Region "Item Classes"

	''' <summary>
	''' Holds the name at field 2. MaxLength 64 becomes the column's MaxInputLength.
	''' </summary>
	Private Class NameItems
		Inherits Paramaters_TextBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 2
			MaxLength = 64
		End Sub
	End Class

	''' <summary>
	''' MaxLength 11 limits typed input for the Lower column.
	''' </summary>
	Private Class LowerItems
		Inherits Paramaters_TextBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 3
			MaxLength = 11
		End Sub
	End Class

	Private Class UpperItems
		Inherits Paramaters_TextBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 4
			MaxLength = 11
		End Sub
	End Class

	Private Class ModulationItems
		Inherits Paramaters_ComboBox

		Public Sub New()

			CommandTag = "ConvDiscovery"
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
	''' The step list depends on the radio type at construction. The second group has no 2.500 or
	''' 3.125 kHz entries, and any other radio type leaves the table and its combo empty. Stored
	''' values are 1000 times the shown kHz figure, for example "12500" for 12.500.
	''' </summary>
	Private Class StepsItems
		Inherits Paramaters_ComboBox

		Public Sub New()

			CommandTag = "ConvDiscovery"
			HpdbIndex = 6
			DefaultHpdb = "Auto"

			Select Case Main._RadioType

				Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.USDS100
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

	''' <summary>
	''' Each Init call sets this object's field position to 7 or 3 for the active layout.
	''' </summary>
	Private Class DelayItems
		Inherits Paramaters_ComboBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 7
			DefaultHpdb = "2"
			Table.Add("0", "0 sec")
			Table.Add("1", "1 sec")
			Table.Add("2", "2 sec")
			Table.Add("3", "3 sec")
			Table.Add("4", "4 sec")
			Table.Add("5", "5 sec")
		End Sub
	End Class

	Private Class LoggingItems
		Inherits Paramaters_ComboBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 8
			DefaultHpdb = "All"
			Table.Add("All", "All")
			Table.Add("New", "New")
		End Sub
	End Class

	Private Class CompareDBItems
		Inherits Paramaters_CheckBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 9
			DefaultHpdb = "On"
		End Sub
	End Class

	Private Class DurationItems
		Inherits Paramaters_ComboBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 10
			DefaultHpdb = "30"
			' "None" is stored as that text, while the other entries store a number of seconds.
			Table.Add("None", "None")
			Table.Add("30", "30 sec")
			Table.Add("60", "60 sec")
			Table.Add("90", "90 sec")
			Table.Add("120", "120 sec")
			Table.Add("150", "150 sec")
			Table.Add("180", "180 sec")
			Table.Add("300", "300 sec")
			Table.Add("600", "600 sec")
		End Sub
	End Class

	Private Class TimeOutItems
		Inherits Paramaters_ComboBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 11
			DefaultHpdb = "0"
			' Stored value "0" is shown as "Off".
			Table.Add("0", "Off")
			Table.Add("10", "10sec")
			Table.Add("30", "30sec")
			Table.Add("60", "60sec")
		End Sub
	End Class

	''' <summary>
	''' The default "Off" matches the last field of both templates.
	''' </summary>
	Private Class AutoStoreItems
		Inherits Paramaters_CheckBox

		Public Sub New()
			CommandTag = "ConvDiscovery"
			HpdbIndex = 12
			DefaultHpdb = "Off"
		End Sub
	End Class

#End Region

End Class
