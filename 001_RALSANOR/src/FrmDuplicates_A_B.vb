' Finds values that occur more than once in one of four data sources and steps the user through
' each occurrence. The sources are a three-level tree of systems, groups and entries, and the
' channel, search and trunk tables. Load calls GetFrom to pick the mode (_From 1 to 4) from the
' selected tabs. FillComboBox then fills the scope list, and restoring the saved texts triggers
' the two SelectedIndexChanged handlers in turn: the first builds the list of value kinds, and the
' second counts values into _Dictionary and keeps only those with counts of two or more. The
' buttons call Find, which walks the dictionary with _Count and its own static occurrence index,
' and Button5 deletes the current occurrence and lowers its count. Option Compare Text makes = and
' Select Case string tests here case-insensitive, while the dictionary's default comparer still
' treats keys that differ only in case as different.
Option Compare Text

Imports System.Windows.Forms

Partial Public Class FrmDuplicates_A_B
	Inherits BaseForm

	Public Sub New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' Mode chosen by GetFrom: 1 tree, 2 channels, 3 search, 4 trunk. It stays 0 when no tab
	''' matches, and then no mode branch below runs.
	''' </summary>
	Private _From As Integer
	Private _SelectedSystemType As String
	''' <summary>
	''' Name of the system picked in ComboBox1, with the suffix added by FillComboBox removed. It is
	''' compared with field 3 of a top-level node tag.
	''' </summary>
	Private _SelecteSystemName As String
	''' <summary>
	''' Maps each value text to how many times it occurs. After a ComboBox2 change only counts of 2
	''' or more remain. Find and Button5 copy Keys and Values into lists and index both with _Count,
	''' so they rely on the two lists sharing one order.
	''' </summary>
	Private _Dictionary As Dictionary(Of String, Integer)
	''' <summary>
	''' Key last shown by Find. Button5 lowers this key's count. It is cleared whenever the counts
	''' are rebuilt.
	''' </summary>
	Private _Key As String = String.Empty
	''' <summary>
	''' Position of the current key in the key list taken from _Dictionary.
	''' </summary>
	Private _Count As Integer

	''' <summary>
	''' GetFrom must run before the layout switch and FillComboBox, which both branch on _From.
	''' Setting ComboBox1.Text and ComboBox2.Text fires their change handlers, so the counts are
	''' built during Load. A saved text that matches no item leaves SelectedIndex at -1, and the
	''' first item is then selected instead.
	''' </summary>
	Private Sub FrmDuplicates_Load(sender As Object, e As EventArgs) Handles Me.Load
		SetFormIcon(Me)
		Location = FindDuplicatesOptionsLocation
		CheckFormLocation(Me)
		GetFrom()
		' Modes 2 to 4 hide the labels that Find fills only for tree results (system type, system,
		' group).
		Select Case _From
			Case 1
				Text = "Find Duplicates - Database"
				Button5.Text = "Delete Node Selected"
			Case 2
				Text = "Find Duplicates - Database Channel Banks"
				Label2.Visible = False
				Label5.Visible = False
				Label6.Visible = False
			Case 3
				Text = "Find Duplicates - Database Search"
				Label1.Visible = False
				ComboBox1.Visible = False
				' Mode 3 has no scope choice, so the type label and list move to the left edge
				' where ComboBox1 was.
				Label9.Left = 10
				ComboBox2.Left = 10
				Label2.Visible = False
				Label5.Visible = False
				Label6.Visible = False
			Case 4
				Text = "Find Duplicates - Database Trunk Banks"
				Label2.Visible = False
				Label5.Visible = False
				Label6.Visible = False
		End Select
		FillComboBox()
		ComboBox1.Text = FindDuplicatesOptionsWhere
		ComboBox2.Text = FindDuplicatesOptionsType
		If ComboBox1.SelectedIndex = -1 AndAlso ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
		If ComboBox2.SelectedIndex = -1 AndAlso ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Saves position and both selections to the shared settings that Load reads back next time.
	''' </summary>
	Private Sub FrmDuplicates_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		FindDuplicatesOptionsLocation = Location
		FindDuplicatesOptionsWhere = ComboBox1.Text
		FindDuplicatesOptionsType = ComboBox2.Text
	End Sub

	''' <summary>
	''' Rebuilds the value-kind list for the chosen scope and keeps the previous choice when that
	''' text is still offered. Mode 3 has no branch here; its list is filled once by FillComboBox.
	''' </summary>
	Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
		Dim List As MyList
		Dim SelectedTindex As String

		' Saved first because Items.Clear also wipes the displayed text.
		SelectedTindex = ComboBox2.Text
		ComboBox2.Items.Clear()
		Select Case _From
			Case 1
				If DynDB_B.TreeView101.Nodes.Count = 0 Then Exit Sub
				List = ComboBox1.SelectedItem
				' Turns the display text back into the raw system name, e.g. "A - Trunking"
				' becomes "A".
				_SelecteSystemName = List.Data.Replace(" - Conventional", String.Empty).Replace(" - Trunking", String.Empty)
				_SelectedSystemType = List.HiddenData
				' Index 0 is the "All Systems" entry inserted by FillComboBox. Its HiddenData is
				' empty, so all six kinds are offered.
				If ComboBox1.SelectedIndex = 0 Then
					ComboBox2.Items.Add("Frequencies - Conventional")
					ComboBox2.Items.Add("Frequencies And Tones - Conventional")
					ComboBox2.Items.Add("Channel Names - Conventional")
					ComboBox2.Items.Add("Frequencies - Trunking")
					ComboBox2.Items.Add("Talk Group IDs - Trunking")
					ComboBox2.Items.Add("Talk Group Names - Trunking")
				Else
					' CNV and RACE count as conventional; any other type is treated as trunking,
					' the same rule FillComboBox uses for the suffix.
					If _SelectedSystemType = "CNV" OrElse _SelectedSystemType = "RACE" Then
						ComboBox2.Items.Add("Frequencies - Conventional")
						ComboBox2.Items.Add("Frequencies And Tones - Conventional")
						ComboBox2.Items.Add("Channel Names - Conventional")
					Else
						ComboBox2.Items.Add("Frequencies - Trunking")
						ComboBox2.Items.Add("Talk Group IDs - Trunking")
						ComboBox2.Items.Add("Talk Group Names - Trunking")
					End If
				End If
			Case 2
				ComboBox2.Items.Add("Frequencies")
				ComboBox2.Items.Add("Frequencies And Tones")
				ComboBox2.Items.Add("Text Tags")
			Case 4
				ComboBox2.Items.Add("Talk Group IDs")
				ComboBox2.Items.Add("Talk Group Text Tags")
		End Select
		ComboBox2.Text = SelectedTindex
		' If the saved kind does not exist for this scope, the first kind is selected. That raises
		' ComboBox2's change handler and recounts.
		If ComboBox2.SelectedIndex = -1 AndAlso ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Recounts duplicates for the current scope and kind. DoEvents lets the wait cursor paint
	''' before the scan, which can be long.
	''' </summary>
	Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
		Dim RemoveKeys As List (Of String)
		Dim Same_Item_Count As Integer

		If Not DBOpen Then Exit Sub

		Select Case _From
			Case 1
				' Leaves before the cursor changes and before counting, so _Dictionary keeps its
				' previous contents.
				If DynDB_B.TreeView101.Nodes.Count = 0 Then Exit Sub
				fMain.Cursor = Cursors.WaitCursor
				Cursor = Cursors.WaitCursor
				Application.DoEvents
				EnumerateSystems()
				' Resets the detail labels to their bare captions; Find fills them again.
				Label2.Text = "System Type:"
				Label5.Text = "System:"
				Label6.Text = "Group:"
			Case 2
				fMain.Cursor = Cursors.WaitCursor
				Cursor = Cursors.WaitCursor
				Application.DoEvents
				EnumerateSystems_Data_A("Channels")
			Case 3
				fMain.Cursor = Cursors.WaitCursor
				Cursor = Cursors.WaitCursor
				Application.DoEvents
				EnumerateSystems_Data_A("Search")
			Case 4
				fMain.Cursor = Cursors.WaitCursor
				Cursor = Cursors.WaitCursor
				Application.DoEvents
				EnumerateSystems_Data_A("Trunk")
		End Select
		' Keys are collected first and removed in a second loop, because removing from a
		' Dictionary while enumerating it throws.
		RemoveKeys = New List(Of String)
		For Each KVP As KeyValuePair(Of String, Integer) In _Dictionary
			Same_Item_Count = KVP.Value
			If Same_Item_Count < 2 Then RemoveKeys.Add(KVP.Key)
		Next
		For Each Key As String In RemoveKeys
			_Dictionary.Remove(Key)
		Next
		Label3.Text = "Duplicates: " & GetDuplicates()
		Label7.Text = "Item:"
		' Clearing _Key stops Button5 from lowering a count from the previous scan. Find resets
		' _Count itself when either selection index has changed.
		_Key = String.Empty
		fMain.Cursor = Cursors.Arrow
		Cursor = Cursors.Arrow
	End Sub

	''' <summary>
	''' Steps forward to the next occurrence, moving to the next value after the last occurrence of
	''' the current one. Find(Reverse, FindSame) covers the four buttons: forward or backward,
	''' across all values or within the same value. The label check reuses the count shown after the
	''' last scan. The tab switch brings the target view to the front so Find's selection is
	''' visible; mode 4 switches nothing here because Find selects its page itself.
	''' </summary>
	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		If Not DBOpen Then Exit Sub

		If Label3.Text = "Duplicates: 0" Then
			Message(Me, "Duplicates Not Found", False)
			Exit Sub
		End If
		Select Case _From
			Case 1
				If DynDB_B.TreeView101.Nodes.Count = 0 Then Exit Sub
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_B.TabControl1.SelectedTab = DynDB_B.TabPage101
			Case 2
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_A.TabControl2.SelectedTab = DynDB_A.TabPage22
			Case 3
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_A.TabControl2.SelectedTab = DynDB_A.TabPage23
			Case 4

		End Select
		Find(False, False)
	End Sub

	''' <summary>
	''' Same checks as Button1, but steps backward across values.
	''' </summary>
	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		If Not DBOpen Then Exit Sub

		If Label3.Text = "Duplicates: 0" Then
			Message(Me, "Duplicates Not Found", False)
			Exit Sub
		End If
		Select Case _From
			Case 1
				With DynDB_B
					If .TreeView101.Nodes.Count = 0 Then Exit Sub
					fMain.TabControl1.SelectedTab = fMain.TabPage11
					.TabControl1.SelectedTab = .TabPage101
				End With
			Case 2
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_A.TabControl2.SelectedTab = DynDB_A.TabPage22
			Case 3
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_A.TabControl2.SelectedTab = DynDB_A.TabPage23
			Case 4

		End Select
		Find(True, False)
	End Sub

	''' <summary>
	''' Same checks as Button1, but steps forward through the occurrences of the current value only.
	''' </summary>
	Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
		If Not DBOpen Then Exit Sub

		If Label3.Text = "Duplicates: 0" Then
			Message(Me, "Duplicates Not Found", False)
			Exit Sub
		End If
		Select Case _From
			Case 1
				With DynDB_B
					If .TreeView101.Nodes.Count = 0 Then Exit Sub
					fMain.TabControl1.SelectedTab = fMain.TabPage11
					.TabControl1.SelectedTab = .TabPage101
				End With
			Case 2
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_A.TabControl2.SelectedTab = DynDB_A.TabPage22
			Case 3
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_A.TabControl2.SelectedTab = DynDB_A.TabPage23
			Case 4

		End Select
		Find(False, True)
	End Sub

	''' <summary>
	''' Same checks as Button1, but steps backward through the occurrences of the current value
	''' only.
	''' </summary>
	Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
		If Not DBOpen Then Exit Sub

		If Label3.Text = "Duplicates: 0" Then
			Message(Me, "Duplicates Not Found", False)
			Exit Sub
		End If
		Select Case _From
			Case 1
				With DynDB_B
					If .TreeView101.Nodes.Count = 0 Then Exit Sub
					fMain.TabControl1.SelectedTab = fMain.TabPage11
					.TabControl1.SelectedTab = .TabPage101
				End With
			Case 2
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_A.TabControl2.SelectedTab = DynDB_A.TabPage22
			Case 3
				fMain.TabControl1.SelectedTab = fMain.TabPage11
				DynDB_A.TabControl2.SelectedTab = DynDB_A.TabPage23
			Case 4

		End Select
		Find(True, True)
	End Sub

	''' <summary>
	''' Deletes the occurrence currently selected in the target view, then lowers its count and
	''' refreshes the labels. Under On Error Resume Next, a run-time error on any line moves
	''' execution to the next statement instead of raising.
	''' </summary>
	Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
		Dim RemoveKeys As List(Of String)
		Dim TreeNode As TreeNode
		Dim Same_Item_List As List(Of Integer)
		Dim RowNumber As Integer

		On Error Resume Next

		If Not DBOpen Then Exit Sub

		Select Case _From
			Case 1
				' The first field of the node tag, split on commas or CRLF, is the record kind.
				' Only the leaf kinds that EnumerateSystems counts (CIN, TIN, TFQ) may be deleted.
				Select Case DynDB_B.TreeView101.SelectedNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(0)
					Case "CIN", "TIN", "TFQ"
					Case Else
						Exit Sub
				End Select
				If Not DynDB_B.TreeView101.IsSelectedNodes Then Exit Sub
				If MyMessageBox.Show(Me, "Delete Selected Nodes" & vbCr & vbCr & "Are You Sure?", "RalsaNor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
				' Kept before the delete so its Name, set to the counted key by EnumerateSystems,
				' can be compared with _Key afterwards.
				TreeNode = DynDB_B.TreeView101.SelectedNode
				DynDB_B.DeleteSystem_Group_Channel()
				' The count only drops when the deleted node is the occurrence Find last showed.
				If _Key = TreeNode.Name AndAlso _Dictionary.ContainsKey(_Key) Then
					_Dictionary(_Key) -= 1
					' Keys and values are copied in the same order, so index _Count gives the
					' current key and its new count. For example, a count of 3 drops to 2 and the
					' label shows "2 Times".
					RemoveKeys = New List (Of String)(_Dictionary.Keys)
					Same_Item_List = New List(Of Integer)(_Dictionary.Values)
					Label3.Text = "Duplicates: " & GetDuplicates()
					Select Case ComboBox2.Text
						Case "Frequencies - Conventional", "Frequencies - Trunking"
							Label7.Text = "Item: " & General.FormatFreq(RemoveKeys(_Count)) & "   " & Same_Item_List(_Count) & " Times"
						Case "Frequencies And Tones - Conventional"
							Dim Temp() As String = RemoveKeys(_Count).Split(",")
							Label7.Text = "Item: " & General.FormatFreq(Temp(0)) & "  " & General.ImportValidationToneConversion_B(Temp(1)) & "   " & Same_Item_List(_Count) & " Times"
						Case Else
							Label7.Text = "Item: " & RemoveKeys(_Count) & "   " & Same_Item_List(_Count) & " Times"
					End Select
				End If
			Case 2
				With DynDB_A
					If MyMessageBox.Show(Me, "Delete Selected Rows" & vbCr & vbCr & "Are You Sure?", "RalsaNor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
					' Controls are found by name from the tab index: index 0 maps to "TabPage01"
					' and "DataGrid11". The table row is the grid row plus 100 per tab, e.g. tab
					' index 2, row 5 gives row 205.
					With CType(CType(.TabControl5.Controls("TabPage0" & .TabControl5.SelectedIndex + 1), TabPage).Controls("DataGrid" & .TabControl5.SelectedIndex + 11), MyDataGrid_A)
						RowNumber = .CurrentRowIndex + (DynDB_A.TabControl5.SelectedIndex * 100)
						' Type 1 is the channel table, 2 the search table and 3 the trunk table,
						' as passed by the callers in this form.
						DeleteRow(GDVChannels_A.Table.Rows(RowNumber), 1)
						If _Dictionary.ContainsKey(_Key) Then
							_Dictionary(_Key) -= 1
							RemoveKeys = New List (Of String)(_Dictionary.Keys)
							Same_Item_List = New List(Of Integer)(_Dictionary.Values)
							Label3.Text = "Duplicates: " & GetDuplicates()
							Select Case ComboBox2.Text
								Case "Frequencies"
									Label7.Text = "Item: " & RemoveKeys(_Count) & "   " & Same_Item_List(_Count) & " Times"
								Case "Frequencies And Tones"
									Dim FrTn() As String = RemoveKeys(_Count).Split(",")
									Label7.Text = "Item: " & FrTn(0) & "  " & FrTn(1) & "   " & Same_Item_List(_Count) & " Times"
								Case "Text Tags"
									Label7.Text = "Item: " & RemoveKeys(_Count) & "   " & Same_Item_List(_Count) & " Times"
							End Select
						End If
					End With
				End With
			Case 3
				With DynDB_A
					If MyMessageBox.Show(Me, "Delete Selected Rows" & vbCr & vbCr & "Are You Sure?", "RalsaNor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
					With .DataGrid3
						RowNumber = .CurrentRowIndex
						DeleteRow(GDVSearch_A.Table.Rows(RowNumber), 2)
						If _Dictionary.ContainsKey(_Key) Then
							_Dictionary(_Key) -= 1
							RemoveKeys = New List(Of String)(_Dictionary.Keys)
							Same_Item_List = New List(Of Integer)(_Dictionary.Values)
							Label3.Text = "Duplicates: " & GetDuplicates()
							Label7.Text = "Item: " & RemoveKeys(_Count) & "   " & Same_Item_List(_Count) & " Times"
						End If
					End With
				End With
			Case 4
				With DynDB_A
					If MyMessageBox.Show(Me, "Delete Selected Rows" & vbCr & vbCr & "Are You Sure?", "RalsaNor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
					Dim Bank As String
					' Tab index 10 is named "TabPage4A". The others are "TabPage30" to
					' "TabPage39"; e.g. index 3 gives "TabPage33" and grid "DataGrid34".
					If .TabControl3.SelectedIndex = 10 Then
						Bank = "4A"
					Else
						Bank = .TabControl3.SelectedIndex + 30
					End If
					With CType(CType(.TabControl3.Controls("TabPage" & Bank), TabPage).Controls("DataGrid" & .TabControl3.SelectedIndex + 31), MyDataGrid_A)
						' Each trunk tab holds 100 rows, e.g. tab index 3, row 7 gives table row
						' 307.
						RowNumber = .CurrentRowIndex + (DynDB_A.TabControl3.SelectedIndex * 100)
						DeleteRow(GDVTrunkListBank_A.Table.Rows(RowNumber), 3)
						If _Dictionary.ContainsKey(_Key) Then
							_Dictionary(_Key) -= 1
							RemoveKeys = New List(Of String)(_Dictionary.Keys)
							Same_Item_List = New List(Of Integer)(_Dictionary.Values)
							Label3.Text = "Duplicates: " & GetDuplicates()
							Label7.Text = "Item: " & RemoveKeys(_Count) & "   " & Same_Item_List(_Count) & " Times"
						End If
					End With
				End With
		End Select
		' A value that drops below two occurrences is no longer a duplicate and is removed. _Count
		' then indexes the key that followed it.
		If _Dictionary.ContainsKey(_Key) Then
			If _Dictionary(_Key) < 2 Then _Dictionary.Remove(_Key)
		End If
	End Sub

	Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
		Close()
	End Sub

	''' <summary>
	''' Fills the scope list for the current mode. For modes 2 and 4, index 0 is "All" and index k
	''' is bank k; Find's bank filters rely on SelectedIndex - 1 being the zero-based bank.
	''' </summary>
	Private Sub FillComboBox()
		Dim List As List(Of String) = New List(Of String)
		Dim NameAndT() As String = Nothing
		Dim List1 As MyList

		Select Case _From
			Case 1
				If DynDB_B Is Nothing Then Exit Sub
				' Each listed system carries its type in HiddenData. The suffix added below shows
				' whether it is conventional or trunking, and ComboBox1's handler strips it again.
				DynDB_B.GetDatabaseSystemsWithSystemName(ComboBox1)
				For I = 0 To ComboBox1.Items.Count - 1
					List1 = ComboBox1.Items(I)
					If List1.HiddenData = "CNV" OrElse List1.HiddenData = "RACE" Then
						List1.Data &= " - Conventional"
					Else
						List1.Data &= " - Trunking"
					End If
					' The changed item is assigned back to its slot as a new MyList so the list
					' shows the new text.
					ComboBox1.Items(I) = New MyList(List1.Data, List1.HiddenData)
				Next
				' "All Systems" goes in at index 0 with empty HiddenData; later code treats index
				' 0 and an empty type as "no system filter".
				ComboBox1.Items.Insert(0, New MyList("All Systems", String.Empty))
			Case 2
				If DynDB_A Is Nothing Then Exit Sub
				ComboBox1.Items.Add(New MyList("All Channel Banks", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 1", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 2", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 3", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 4", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 5", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 6", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 7", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 8", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 9", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 10", String.Empty))
				ComboBox1.Items.Add(New MyList("Channel Bank 11", String.Empty))
			Case 3
				' Mode 3 has no scope choice, so the value kinds go straight into ComboBox2.
				ComboBox2.Items.Add("Lower Frequencies")
				ComboBox2.Items.Add("Upper Frequencies")
				ComboBox2.Items.Add("Text Tags")
			Case 4
				If DynDB_A Is Nothing Then Exit Sub
				ComboBox1.Items.Add(New MyList("All Trunk Banks", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 1", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 2", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 3", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 4", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 5", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 6", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 7", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 8", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 9", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 10", String.Empty))
				ComboBox1.Items.Add(New MyList("Trunk Bank 11", String.Empty))
		End Select
	End Sub

	''' <summary>
	''' Counts tree leaves three levels down (system, group, entry) by the chosen kind. Each counted
	''' leaf gets Name set to its key so Find can locate it with Nodes.Find. Leaf tags are comma
	''' lists: field 0 is the kind; for CIN, field 2 is the name, 3 the frequency and 5 the tone;
	''' for TFQ, field 2 is the frequency; for TIN, field 2 is the name and 3 the ID.
	''' </summary>
	Private Sub EnumerateSystems()
		Dim NameAndT() As String

		_Dictionary = New Dictionary (Of String, Integer)
		' Old Names are cleared first so leaves keyed by an earlier scan are not found by Find.
		TreeViewEmptyKey()
		For Each Node As TreeNode In DynDB_B.TreeView101.Nodes
			NameAndT = CStr(Node.Tag).Split(",")
			' Index 0 scans every system. Otherwise only the system whose tag field 3 matches the
			' chosen name is scanned, compared without regard to case.
			If ComboBox1.SelectedIndex = 0 OrElse _SelecteSystemName = NameAndT(3) Then
				For Each Node1 As TreeNode In Node.Nodes
					For Each Node2 As TreeNode In Node1.Nodes
						NameAndT = CStr(Node2.Tag).Split(",")
						Select Case ComboBox2.Text
							Case "Frequencies - Conventional"
								If _SelectedSystemType = String.Empty OrElse _SelectedSystemType = "CNV" OrElse _SelectedSystemType = "RACE" Then
									' Val of a blank or non-numeric field is 0, so empty
									' frequencies are not counted.
									If NameAndT(0) = "CIN" AndAlso Val(NameAndT(3)) <> 0 Then
										If Not _Dictionary.ContainsKey(NameAndT(3)) Then _Dictionary.Add(NameAndT(3), 0)
										_Dictionary(NameAndT(3)) += 1
										Node2.Name = NameAndT(3)
									End If
								End If
							Case "Frequencies And Tones - Conventional"
								If _SelectedSystemType = String.Empty OrElse _SelectedSystemType = "CNV" OrElse _SelectedSystemType = "RACE" Then
									If NameAndT(0) = "CIN" AndAlso Val(NameAndT(3)) <> 0 Then
										' Frequency and tone are joined with a comma into one key,
										' e.g. "146.52" with tone "" gives "146.52,". Find and
										' Button5 split the key on that comma.
										If Not _Dictionary.ContainsKey(NameAndT(3) & "," & NameAndT(5)) Then _Dictionary.Add(NameAndT(3) & "," & NameAndT(5), 0)
										_Dictionary(NameAndT(3) & "," & NameAndT(5)) += 1
										Node2.Name = NameAndT(3) & "," & NameAndT(5)
									End If
								End If
							Case "Channel Names - Conventional"
								If _SelectedSystemType = String.Empty OrElse _SelectedSystemType = "CNV" OrElse _SelectedSystemType = "RACE" Then
									' Trimmed so names that differ only by surrounding spaces
									' count as the same.
									NameAndT(2) = NameAndT(2).Trim
									If NameAndT(0) = "CIN" AndAlso NameAndT(2) <> String.Empty Then
										If Not _Dictionary.ContainsKey(NameAndT(2)) Then _Dictionary.Add(NameAndT(2), 0)
										_Dictionary(NameAndT(2)) += 1
										Node2.Name = NameAndT(2)
									End If
								End If
							Case "Frequencies - Trunking"
								' AndAlso binds tighter than OrElse, so this reads: no type
								' chosen, or a type that is neither CNV nor RACE.
								If _SelectedSystemType = String.Empty OrElse _SelectedSystemType <> "CNV" AndAlso _SelectedSystemType <> "RACE" Then
									If NameAndT(0) = "TFQ" AndAlso Val(NameAndT(2)) <> 0 Then
										If Not _Dictionary.ContainsKey(NameAndT(2)) Then _Dictionary.Add(NameAndT(2), 0)
										_Dictionary(NameAndT(2)) += 1
										Node2.Name = NameAndT(2)
									End If
								End If
							Case "Talk Group IDs - Trunking"
								If _SelectedSystemType = String.Empty OrElse _SelectedSystemType <> "CNV" AndAlso _SelectedSystemType <> "RACE" Then
									If NameAndT(0) = "TIN" AndAlso NameAndT(3).Trim <> String.Empty Then
										If Not _Dictionary.ContainsKey(NameAndT(3)) Then _Dictionary.Add(NameAndT(3), 0)
										_Dictionary(NameAndT(3)) += 1
										Node2.Name = NameAndT(3)
									End If
								End If
							Case "Talk Group Names - Trunking"
								If _SelectedSystemType = String.Empty OrElse _SelectedSystemType <> "CNV" AndAlso _SelectedSystemType <> "RACE" Then
									NameAndT(2) = NameAndT(2).Trim
									If NameAndT(0) = "TIN" AndAlso NameAndT(2).Trim <> String.Empty Then
										If Not _Dictionary.ContainsKey(NameAndT(2)) Then _Dictionary.Add(NameAndT(2), 0)
										_Dictionary(NameAndT(2)) += 1
										Node2.Name = NameAndT(2)
									End If
								End If
						End Select
					Next
				Next
			End If
		Next
	End Sub

	''' <summary>
	''' Counts one column over a row range of the table named by Type. Channel banks span
	''' MaxChannels \ 11 rows each; search uses rows 0 to 9; trunk banks span 100 rows each over
	''' rows 0 to 1099. Unlike EnumerateSystems, no row is tagged, because Find looks rows up again
	''' with DataTable.Select.
	''' </summary>
	Private Sub EnumerateSystems_Data_A(Type As String)
		Dim Start As Integer
		Dim Temp As String
		Dim StartIndex As Integer
		Dim StopIndex As Integer

		_Dictionary = New Dictionary (Of String, Integer)
		Select Case Type
			Case "Channels"
				Select Case ComboBox1.Text
					Case "All Channel Banks"
						StartIndex = 0
						StopIndex = GDVChannels_A.Table.Rows.Count - 1
					Case "Channel Bank 1"
						' Bank k covers rows (k-1)*n to k*n - 1, where n = MaxChannels \ 11 uses
						' integer division.
						StartIndex = (MaxChannels \ 11) * 0
						StopIndex = ((MaxChannels \ 11) * 1) - 1
					Case "Channel Bank 2"
						StartIndex = (MaxChannels \ 11) * 1
						StopIndex = ((MaxChannels \ 11) * 2) - 1
					Case "Channel Bank 3"
						StartIndex = (MaxChannels \ 11) * 2
						StopIndex = ((MaxChannels \ 11) * 3) - 1
					Case "Channel Bank 4"
						StartIndex = (MaxChannels \ 11) * 3
						StopIndex = ((MaxChannels \ 11) * 4) - 1
					Case "Channel Bank 5"
						StartIndex = (MaxChannels \ 11) * 4
						StopIndex = ((MaxChannels \ 11) * 5) - 1
					Case "Channel Bank 6"
						StartIndex = (MaxChannels \ 11) * 5
						StopIndex = ((MaxChannels \ 11) * 6) - 1
					Case "Channel Bank 7"
						StartIndex = (MaxChannels \ 11) * 6
						StopIndex = ((MaxChannels \ 11) * 7) - 1
					Case "Channel Bank 8"
						StartIndex = (MaxChannels \ 11) * 7
						StopIndex = ((MaxChannels \ 11) * 8) - 1
					Case "Channel Bank 9"
						StartIndex = (MaxChannels \ 11) * 8
						StopIndex = ((MaxChannels \ 11) * 9) - 1
					Case "Channel Bank 10"
						StartIndex = (MaxChannels \ 11) * 9
						StopIndex = ((MaxChannels \ 11) * 10) - 1
					Case "Channel Bank 11"
						StartIndex = (MaxChannels \ 11) * 10
						StopIndex = ((MaxChannels \ 11) * 11) - 1
				End Select
				' If ComboBox1.Text matches no case, both bounds stay 0 and only row 0 is scanned.
				For I = StartIndex To StopIndex
					Select Case ComboBox2.Text
						Case "Frequencies"
							Temp = CStr(GDVChannels_A.Table.Rows(I).Item("Frequency")).Trim
							If Val(Temp) <> 0 Then
								If Not _Dictionary.ContainsKey(Temp) Then _Dictionary.Add(Temp, 0)
								_Dictionary(Temp) += 1
							End If
						Case "Frequencies And Tones"
							Temp = CStr(GDVChannels_A.Table.Rows(I).Item("Frequency")).Trim
							If Val(Temp) <> 0 Then
								' The tone is joined only when the frequency is non-zero, giving a
								' key of "frequency,tone".
								Temp = CStr(GDVChannels_A.Table.Rows(I).Item("Frequency")).Trim & "," & CStr(GDVChannels_A.Table.Rows(I).Item("Tone")).Trim
								If Not _Dictionary.ContainsKey(Temp) Then _Dictionary.Add(Temp, 0)
								_Dictionary(Temp) += 1
							End If
						Case "Text Tags"
							Temp = CStr(GDVChannels_A.Table.Rows(I).Item("Text Tag")).Trim
							If Temp <> String.Empty Then
								If Not _Dictionary.ContainsKey(Temp) Then _Dictionary.Add(Temp, 0)
								_Dictionary(Temp) += 1
							End If
					End Select
				Next
			Case "Search"
				Start = 0
				' The body runs for Start = 0 through 9, ten rows in all.
				Do
					Select Case ComboBox2.Text
						Case "Lower Frequencies"
							Temp = CStr(GDVSearch_A.Table.Rows(Start).Item("Lower Limit Freq")).Trim
							If Val(Temp) <> 0 Then
								If Not _Dictionary.ContainsKey(Temp) Then _Dictionary.Add(Temp, 0)
								_Dictionary(Temp) += 1
							End If
						Case "Upper Frequencies"
							Temp = CStr(GDVSearch_A.Table.Rows(Start).Item("Upper Limit Freq")).Trim
							If Val(Temp) <> 0 Then
								If Not _Dictionary.ContainsKey(Temp) Then _Dictionary.Add(Temp, 0)
								_Dictionary(Temp) += 1
							End If
						Case "Text Tags"
							Temp = CStr(GDVSearch_A.Table.Rows(Start).Item("Text Tag")).Trim
							If Temp <> String.Empty Then
								If Not _Dictionary.ContainsKey(Temp) Then _Dictionary.Add(Temp, 0)
								_Dictionary(Temp) += 1
							End If
					End Select
					Start += 1
				Loop While Start <= 9
			Case "Trunk"
				Select Case ComboBox1.Text
					Case "All Trunk Banks"
						StartIndex = 0
						StopIndex = 1099
					Case "Trunk Bank 1"
						StartIndex = 0
						StopIndex = 99
					Case "Trunk Bank 2"
						StartIndex = 100
						StopIndex = 199
					Case "Trunk Bank 3"
						StartIndex = 200
						StopIndex = 299
					Case "Trunk Bank 4"
						StartIndex = 300
						StopIndex = 399
					Case "Trunk Bank 5"
						StartIndex = 400
						StopIndex = 499
					Case "Trunk Bank 6"
						StartIndex = 500
						StopIndex = 599
					Case "Trunk Bank 7"
						StartIndex = 600
						StopIndex = 699
					Case "Trunk Bank 8"
						StartIndex = 700
						StopIndex = 799
					Case "Trunk Bank 9"
						StartIndex = 800
						StopIndex = 899
					Case "Trunk Bank 10"
						StartIndex = 900
						StopIndex = 999
					Case "Trunk Bank 11"
						StartIndex = 1000
						StopIndex = 1099
				End Select
				For I = StartIndex To StopIndex
					Select Case ComboBox2.Text
						Case "Talk Group IDs"
							Temp = CStr(GDVTrunkListBank_A.Table.Rows(I).Item("Talk Group ID")).Trim
							If Temp <> String.Empty Then
								If Not _Dictionary.ContainsKey(Temp) Then _Dictionary.Add(Temp, 0)
								_Dictionary(Temp) += 1
							End If
						Case "Talk Group Text Tags"
							Temp = CStr(GDVTrunkListBank_A.Table.Rows(I).Item("Text Tag")).Trim
							If Temp <> String.Empty Then
								If Not _Dictionary.ContainsKey(Temp) Then _Dictionary.Add(Temp, 0)
								_Dictionary(Temp) += 1
							End If
					End Select
				Next
		End Select
	End Sub

	''' <summary>
	''' Moves to the next or previous occurrence and selects it in the target view. The static
	''' values survive between calls: Same_Item_Listing is the zero-based occurrence within the
	''' current key, and Same_Item is the key last shown. SelectedBank and SelectedType detect a
	''' changed selection. Example with counts [2, 3], _Count 0 and listing 1: forward makes listing
	''' 2, which is at least 2, so _Count becomes 1 and listing 0. Reverse from there makes listing
	''' -1, so _Count goes back to 0 and listing becomes 2 - 1 = 1.
	''' </summary>
	Private Sub Find(Reverse As Boolean, FindSame As Boolean)
		Static Same_Item_Listing As Integer = -1 'How many usage of Same_Item
		Static Same_Item As String
		Static SelectedBank As Integer
		Static SelectedType As Integer
		Dim Same_Item_Count As Integer
		Dim index As Integer
		Dim temp As String
		Dim GroupAndT() As String
		Dim TreeNodes() As TreeNode
		Dim FrTn() As String
		Dim DataRow() As DataRow
		Dim Temp2 As Integer
		Dim Index1 As Integer
		Dim Index2 As Integer
		Dim Same_Item_List As List(Of String)
		Dim Same_Item_Count_List As List(Of Integer)

		' Any exception below is caught and ignored, so a failed lookup ends the step without a
		' message.
		Try
			' No duplicates: labels and position are reset so the next search starts from the
			' first key.
			If _Dictionary.Count = 0 Then
				Label3.Text = "Duplicates: 0"
				Label2.Text = "System Type:"
				Label5.Text = "System:"
				Label6.Text = "Group:"
				Label7.Text = "Item:"
				_Count = 0
				Same_Item_Listing = -1
				Exit Sub
			End If
			Same_Item_List = New List (Of String)(_Dictionary.Keys)
			Same_Item_Count_List = New List(Of Integer)(_Dictionary.Values)
			' A changed scope or kind since the last call restarts from the first key.
			If SelectedBank <> ComboBox1.SelectedIndex OrElse Not SelectedType = ComboBox2.SelectedIndex Then
				_Count = 0
				Same_Item_Listing = -1
			End If

			SelectedBank = ComboBox1.SelectedIndex
			SelectedType = ComboBox2.SelectedIndex
			' _Count can point past the end after Button5 removed keys, so it wraps to 0.
			If _Count >= Same_Item_Count_List.Count Then _Count = 0
			Same_Item_Count = Same_Item_Count_List(_Count)

			If Not Reverse Then
				Same_Item_Listing += 1
				If Same_Item_Listing >= Same_Item_Count Then
					' With FindSame, _Count stays put and the occurrence index wraps within the
					' same key.
					If Not FindSame Then _Count += 1
					If _Count >= _Dictionary.Count Then _Count = 0
					Same_Item_Listing = 0
				End If
			Else
				Same_Item_Listing -= 1
				If Same_Item_Listing <= -1 Then
					If Not FindSame Then _Count -= 1
					If _Count <= -1 Then _Count = _Dictionary.Count - 1
					Same_Item_Listing = Same_Item_Count_List(_Count) - 1
				End If
			End If
			_Key = Same_Item_List(_Count)
			Same_Item_Count = Same_Item_Count_List(_Count)
			' Same-value stepping only continues when the key equals the one last shown. A plain
			' step must therefore set Same_Item first.
			If FindSame AndAlso _Key <> Same_Item Then Exit Sub
			Same_Item = _Key
			If Same_Item_Listing < 0 Then Exit Sub
			Select Case _From
				Case 1
					With DynDB_B
						' Nodes.Find with True searches every level by Name. EnumerateSystems set
						' Name to the key on each counted leaf, so the occurrence index picks the
						' nth match.
						TreeNodes = .TreeView101.Nodes.Find(_Key, True)

						If Same_Item_Listing >= TreeNodes.Length Then Exit Sub
						' Fields 2 and 3 of the tag returned by GetFirstLevelTag are read as the
						' system type and name shown in the labels, and field 3 is also checked
						' against the chosen system.
						temp = GetFirstLevelTag(TreeNodes(Same_Item_Listing))
						FrTn = temp.Split(",")
						If ComboBox1.SelectedIndex = 0 OrElse _SelecteSystemName = FrTn(3) Then
							.TreeView101.SelectedNode = TreeNodes(Same_Item_Listing)
							If .TreeView101.IsSelectedNodes Then .TreeView101.SelectedNode.EnsureVisible()
							Label3.Text = "Duplicates:  " & GetDuplicates()
							If FrTn(2) = "CNV" OrElse FrTn(2) = "RACE" Then
								Label2.Text = "System Type: Conventional"
							Else
								Label2.Text = "System Type: Trunking"
							End If
							Label5.Text = "System: " & FrTn(3)
							' Field 3 of the parent node's tag is shown as the group.
							GroupAndT = CStr(TreeNodes(Same_Item_Listing).Parent.Tag).Split(",")
							Label6.Text = "Group: " & GroupAndT(3)
							Select Case ComboBox2.Text
								Case "Frequencies - Conventional", "Frequencies - Trunking"
									Label7.Text = "Item: " & General.FormatFreq(_Key) & "   " & Same_Item_Count & " Times"
								Case "Frequencies And Tones - Conventional"
									FrTn = _Key.Split(",")
									Label7.Text = "Item: " & General.FormatFreq(FrTn(0)) & "  " & General.ImportValidationToneConversion_B(FrTn(1)) & "   " & Same_Item_Count & " Times"
								Case Else
									Label7.Text = "Item: " & _Key & "   " & Same_Item_Count & " Times"
							End Select
						End If
					End With
				Case 2
					With DynDB_A
						Temp = String.Empty
						Label3.Text = "Duplicates: " & GetDuplicates()
						Select Case ComboBox2.Text
							Case "Frequencies"
								' The DataTable.Select filter doubles single quotes so a quote
								' inside a value does not end the literal. Column names with
								' spaces elsewhere need brackets.
								Temp = "Frequency = '" & _Key.Replace("'", "''") & "'"
								Label7.Text = "Item: " & _Key & "   " & Same_Item_Count & " Times"
							Case "Frequencies And Tones"
								FrTn = _Key.Split(",")
								Temp = "Frequency = '" & FrTn(0).Replace("'", "''") & "' AND Tone = '" & FrTn(1).Replace("'", "''") & "'"
								Label7.Text = "Item: " & FrTn(0) & "  " & FrTn(1) & "   " & Same_Item_Count & " Times"
							Case "Text Tags"
								Temp = "[Text Tag] = '" & _Key.Replace("'", "''") & "'"
								Label7.Text = "Item: " & _Key & "   " & Same_Item_Count & " Times"
						End Select
						' Keeps only matches in the chosen bank: row index \ (MaxChannels \ 11) is
						' the zero-based bank, compared with SelectedIndex - 1. Index 0 ("All")
						' keeps all matches.
						DataRow = Array.FindAll(GDVChannels_A.Table.Select(Temp), Function(R) ComboBox1.SelectedIndex <= 0 OrElse GDVChannels_A.Table.Rows.IndexOf(R) \ (MaxChannels \ 11) = ComboBox1.SelectedIndex - 1)
						If Same_Item_Listing >= DataRow.Length Then Exit Sub
						Index1 = GDVChannels_A.Table.Rows.IndexOf(DataRow(Same_Item_Listing))
						.TabControl2.SelectedTab = .TabPage22
						DataGridUnselect(1)
						' GetBank_A_D takes a one-based row and its result picks the tab and grid
						' below. Temp2 is the row within that bank.
						Index2 = GetBank_A_D(Index1 + 1)
						Temp2 = Index1 - (CInt(MaxChannels / 11) * (Index2 - 1))
						Select Case Index2
							Case 1
								.TabControl5.SelectedTab = .TabPage01
								.DataGrid11.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid11.Select(Temp2)
							Case 2
								.TabControl5.SelectedTab = .TabPage02
								.DataGrid12.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid12.Select(Temp2)
							Case 3
								.TabControl5.SelectedTab = .TabPage03
								.DataGrid13.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid13.Select(Temp2)
							Case 4
								.TabControl5.SelectedTab = .TabPage04
								.DataGrid14.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid14.Select(Temp2)
							Case 5
								.TabControl5.SelectedTab = .TabPage05
								.DataGrid15.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid15.Select(Temp2)
							Case 6
								.TabControl5.SelectedTab = .TabPage06
								.DataGrid16.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid16.Select(Temp2)
							Case 7
								.TabControl5.SelectedTab = .TabPage07
								.DataGrid17.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid17.Select(Temp2)
							Case 8
								.TabControl5.SelectedTab = .TabPage08
								.DataGrid18.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid18.Select(Temp2)
							Case 9
								.TabControl5.SelectedTab = .TabPage09
								.DataGrid19.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid19.Select(Temp2)
							Case 10
								.TabControl5.SelectedTab = .TabPage010
								.DataGrid20.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid20.Select(Temp2)
							Case 11
								.TabControl5.SelectedTab = .TabPage011
								.DataGrid21.CurrentCell = New DataGridCell(Temp2, 0)
								.DataGrid21.Select(Temp2)
						End Select
					End With
				Case 3
					With DynDB_A
						Dim Temp1 As String = String.Empty
						Select Case ComboBox2.Text
							Case "Lower Frequencies"
								Temp1 = "[Lower Limit Freq] = '" & _Key.Replace("'", "''") & "'"
							Case "Upper Frequencies"
								Temp1 = "[Upper Limit Freq] = '" & _Key.Replace("'", "''") & "'"
							Case "Text Tags"
								Temp1 = "[Text Tag] = '" & _Key.Replace("'", "''") & "'"
						End Select
						' The search table has no bank filter, so every match is kept.
						DataRow = GDVSearch_A.Table.Select(Temp1)
						If Same_Item_Listing >= DataRow.Length Then Exit Sub
						index = GDVSearch_A.Table.Rows.IndexOf(DataRow(Same_Item_Listing))
						.TabControl2.SelectedTab = .TabPage23
						DataGridUnselect(2)
						.DataGrid3.CurrentCell = New DataGridCell(index, 0)
						.DataGrid3.Select(index)
						Label3.Text = "Duplicates: " & GetDuplicates()
						Label7.Text = "Item: " & _Key & "   " & Same_Item_Count & " Times"
					End With
				Case 4
					With DynDB_A
						Dim Temp1 As String = String.Empty
						Select Case ComboBox2.Text
							Case "Talk Group IDs"
								Temp1 = "[Talk Group ID] = '" & _Key.Replace("'", "''") & "'"
							Case "Talk Group Text Tags"
								Temp1 = "[Text Tag] = '" & _Key.Replace("'", "''") & "'"
						End Select
						' Trunk banks hold 100 rows, e.g. row 357 \ 100 = 3, which matches
						' SelectedIndex 4, "Trunk Bank 4".
						DataRow = Array.FindAll(GDVTrunkListBank_A.Table.Select(Temp1), Function(R) ComboBox1.SelectedIndex <= 0 OrElse GDVTrunkListBank_A.Table.Rows.IndexOf(R) \ 100 = ComboBox1.SelectedIndex - 1)
						If Same_Item_Listing >= DataRow.Length Then Exit Sub
						Index1 = GDVTrunkListBank_A.Table.Rows.IndexOf(DataRow(Same_Item_Listing))
						.TabControl2.SelectedTab = .TabPage24
						DataGridUnselect(3)
						' Each range picks a tab and grid and makes the row local, e.g. row 357
						' goes to TabPage33 and DataGrid34 at row 57.
						Select Case Index1
							Case 0 To 99
								.TabControl3.SelectedTab = .TabPage30
								.DataGrid31.CurrentCell = New DataGridCell(Index1, 0)
								.DataGrid31.Select(Index1)
							Case 100 To 199
								.TabControl3.SelectedTab = .TabPage31
								.DataGrid32.CurrentCell = New DataGridCell(Index1 - 100, 0)
								.DataGrid32.Select(Index1 - 100)
							Case 200 To 299
								.TabControl3.SelectedTab = .TabPage32
								.DataGrid33.CurrentCell = New DataGridCell(Index1 - 200, 0)
								.DataGrid33.Select(Index1 - 200)
							Case 300 To 399
								.TabControl3.SelectedTab = .TabPage33
								.DataGrid34.CurrentCell = New DataGridCell(Index1 - 300, 0)
								.DataGrid34.Select(Index1 - 300)
							Case 400 To 499
								.TabControl3.SelectedTab = .TabPage34
								.DataGrid35.CurrentCell = New DataGridCell(Index1 - 400, 0)
								.DataGrid35.Select(Index1 - 400)
							Case 500 To 599
								.TabControl3.SelectedTab = .TabPage35
								.DataGrid36.CurrentCell = New DataGridCell(Index1 - 500, 0)
								.DataGrid36.Select(Index1 - 500)
							Case 600 To 699
								.TabControl3.SelectedTab = .TabPage36
								.DataGrid37.CurrentCell = New DataGridCell(Index1 - 600, 0)
								.DataGrid37.Select(Index1 - 600)
							Case 700 To 799
								.TabControl3.SelectedTab = .TabPage37
								.DataGrid38.CurrentCell = New DataGridCell(Index1 - 700, 0)
								.DataGrid38.Select(Index1 - 700)
							Case 800 To 899
								.TabControl3.SelectedTab = .TabPage38
								.DataGrid39.CurrentCell = New DataGridCell(Index1 - 800, 0)
								.DataGrid39.Select(Index1 - 800)
							Case 900 To 999
								.TabControl3.SelectedTab = .TabPage39
								.DataGrid40.CurrentCell = New DataGridCell(Index1 - 900, 0)
								.DataGrid40.Select(Index1 - 900)
							Case 1000 To 1099
								.TabControl3.SelectedTab = .TabPage4A
								.DataGrid41.CurrentCell = New DataGridCell(Index1 - 1000, 0)
								.DataGrid41.Select(Index1 - 1000)
						End Select
						Label3.Text = "Duplicates: " & GetDuplicates()
						Label7.Text = "Item: " & _Key & "   " & Same_Item_Count & " Times"
					End With
			End Select
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Adds up the counts of values seen more than once, so it totals occurrences, not distinct
	''' values; e.g. {A:3, B:2, C:1} gives 5. The implicit return variable starts at 0, so an empty
	''' dictionary returns 0.
	''' </summary>
	Private Function GetDuplicates() As Integer
		For Each KVP As KeyValuePair (Of String, Integer) In _Dictionary
			If KVP.Value > 1 Then
				GetDuplicates += KVP.Value
			End If
		Next
	End Function

	''' <summary>
	''' The main tab must be TabPage11. When DynDB_B exists it wins and gives mode 1; otherwise the
	''' selected page of DynDB_A's TabControl2 gives mode 2, 3 or 4. In any other case _From is left
	''' unchanged.
	''' </summary>
	Private Sub GetFrom()
		If fMain.TabControl1.SelectedTab Is fMain.TabPage11 Then
			If DynDB_B IsNot Nothing Then
				_From = 1
			ElseIf DynDB_A IsNot Nothing Then
				With DynDB_A
					If .TabControl2.SelectedTab Is .TabPage22 Then
						_From = 2
					ElseIf .TabControl2.SelectedTab Is .TabPage23 Then
						_From = 3
					ElseIf .TabControl2.SelectedTab Is .TabPage24 Then
						_From = 4
					End If
				End With
			End If
		End If
	End Sub

	''' <summary>
	''' Clears Name on third-level nodes only, the same depth where EnumerateSystems writes keys.
	''' </summary>
	Private Sub TreeViewEmptyKey()
		For Each Node As TreeNode In DynDB_B.TreeView101.Nodes
			For Each Node1 As TreeNode In Node.Nodes
				For Each Node2 As TreeNode In Node1.Nodes
					Node2.Name = String.Empty
				Next
			Next
		Next
	End Sub

	''' <summary>
	''' Passes straight to FrmCopyMove_A. Type 1, 2 and 3 are the channel, search and trunk tables,
	''' as passed by Button5.
	''' </summary>
	Private Shared Sub DeleteRow(ByVal Row As DataRow, ByVal Type As Integer)
		FrmCopyMove_A.DeleteRow(Row, Type)
	End Sub

	''' <summary>
	''' Passes straight to FrmCopyMove_A with the same type numbers, before Find selects a new row.
	''' </summary>
	Private Shared Sub DataGridUnselect(ByVal Type As Integer)
		FrmCopyMove_A.DataGridUnselect(Type)
	End Sub

End Class
