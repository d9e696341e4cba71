' Finds values that occur on more than one node of Main.DynDB_C.TreeView101 and steps the tree
' selection through those nodes. ComboBox1 picks which favorite systems to scan and ComboBox2
' picks the kind of value. A change to ComboBox2 makes EnumerateSystems count every value into
' seven maps and write the chosen kind's value into each matching node's Name; values seen once
' are then dropped and _Dictionary is pointed at the chosen map. Find selects nodes by looking up
' that Name with Nodes.Find, and Button5 deletes nodes and lowers the counts. Option Compare Text
' makes every = and <> string test here case-insensitive.
Option Compare Text

Imports System.Windows.Forms

Public Class FrmDuplicates_C

	''' <summary>
	''' Each map goes from a value's text to the number of nodes holding it. The channel name maps
	''' ignore case, as the tree search and the = tests here under Option Compare Text do; the other
	''' maps use the default comparer.
	''' </summary>
	Private _Dictionary1 As Dictionary(Of String, Integer)
	Private _Dictionary2 As Dictionary(Of String, Integer)
	Private _Dictionary3 As Dictionary(Of String, Integer)
	Private _Dictionary4 As Dictionary(Of String, Integer)
	Private _Dictionary5 As Dictionary(Of String, Integer)
	Private _Dictionary6 As Dictionary(Of String, Integer)
	Private _Dictionary7 As Dictionary(Of String, Integer)
	''' <summary>
	''' Map for ComboBox2's current choice. It is the same object as one of the seven maps, so
	''' changes made through it by Find and Button5 show in that map's label.
	''' </summary>
	Private _Dictionary As Dictionary(Of String, Integer)
	''' <summary>
	''' Value whose nodes Find is stepping through. It is also the Name those nodes carry, so
	''' Nodes.Find(_Key, True) returns them. It is emptied whenever the maps are rebuilt.
	''' </summary>
	Private _Key As String = String.Empty

	''' <summary>
	''' Position of _Key in the key list of _Dictionary. Find and Button5 share it so that both show
	''' the same entry.
	''' </summary>
	Private _Count As Integer

	Private Sub FrmDuplicates_C_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		SetFormIcon(Me)

		' ComboBox1 must hold its items before the saved text below can select one.
		FillComboBox()

		Me.Location = Main.FindDuplicatesOptionsLocation_C
		Common_PS_RF.CheckFormLocation(Me)

		' If no item matches the saved text, SelectedIndex stays -1 and the first item is chosen
		' below. Either way, selecting an item raises ComboBox1_SelectedIndexChanged, which
		' rebuilds ComboBox2's choices.
		ComboBox1.Text = Main.FindDuplicatesOptionsWhere_C
		ComboBox2.Text = Main.FindDuplicatesOptionsType_C

		If ComboBox1.SelectedIndex = -1 Then
			If ComboBox1.Items.Count > 0 Then
				ComboBox1.SelectedIndex = 0
			End If
		End If
		If ComboBox2.SelectedIndex = -1 Then
			If ComboBox2.Items.Count > 0 Then
				ComboBox2.SelectedIndex = 0
			End If
		End If
	End Sub

	Private Sub FrmDuplicates_C_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

		Main.FindDuplicatesOptionsLocation_C = Me.Location
		Main.FindDuplicatesOptionsWhere_C = ComboBox1.Text
		Main.FindDuplicatesOptionsType_C = ComboBox2.Text

	End Sub

	Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

		' With no nodes there is nothing to look up, and ComboBox2 keeps its old items.
		If Main.DynDB_C.TreeView101.Nodes.Count = 0 Then Exit Sub

		Dim ML As MyList = ComboBox1.SelectedItem
		Dim Trunked As String = String.Empty
		Dim T() As String

		' A system item carries HiddenData that locates its node. That node's tag fields are split
		' on tab or CRLF, with field 0 holding the kind and field 6 the trunking type. Items
		' without HiddenData leave Trunked empty.
		If ML.HiddenData <> String.Empty Then

			Dim SystemNode As TreeNode = FindNodeByHashCode(Main.DynDB_C.TreeView101.Nodes, ML.HiddenData)

			T = SystemNode.Tag.ToString.Split({vbTab, vbCrLf}, StringSplitOptions.None)
			Dim Type As String = T(0)

			If Type = "Conventional" OrElse Type = "Trunk" Then
				Trunked = T(6)
			End If

		End If

		ComboBox2.Items.Clear()

		' Trunked "Conventional" offers the three conventional choices, any other non-empty value
		' offers the four trunk choices, and an empty value offers all seven.
		If Trunked = String.Empty OrElse Trunked = "Conventional" Then
			ComboBox2.Items.Add("Conventional Frequencies")
			ComboBox2.Items.Add("Conventional Frequencies And Tones")
			ComboBox2.Items.Add("Conventional Channel Names")
		End If

		If Trunked = String.Empty OrElse Trunked <> "Conventional" Then
			ComboBox2.Items.Add("Trunk TGIDs")
			ComboBox2.Items.Add("Trunk Frequencies")
			ComboBox2.Items.Add("Trunk Channel Names")
			ComboBox2.Items.Add("Trunk UIDs")
		End If

		' After Clear nothing is selected, so the first choice is taken. That raises
		' ComboBox2_SelectedIndexChanged, which recounts for the new system.
		If ComboBox2.SelectedIndex = -1 Then
			If ComboBox2.Items.Count > 0 Then
				ComboBox2.SelectedIndex = 0
			End If
		End If

	End Sub

	Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

		EnumerateSystems()

		' Keys counted fewer than twice are gathered first and removed afterwards, because
		' removing from a Dictionary while enumerating it throws. Afterwards each map holds only
		' values found on two or more nodes.
		Dim List1 As New List(Of String)

		For Each kvp As KeyValuePair(Of String, Integer) In _Dictionary1
			If kvp.Value < 2 Then
				List1.Add(kvp.Key)
			End If
		Next

		For Each key As String In List1
			_Dictionary1.Remove(key)
		Next

		List1.Clear()

		For Each kvp As KeyValuePair(Of String, Integer) In _Dictionary2
			If kvp.Value < 2 Then
				List1.Add(kvp.Key)
			End If
		Next

		For Each key As String In List1
			_Dictionary2.Remove(key)
		Next

		List1.Clear()

		For Each kvp As KeyValuePair(Of String, Integer) In _Dictionary3
			If kvp.Value < 2 Then
				List1.Add(kvp.Key)
			End If
		Next

		For Each key As String In List1
			_Dictionary3.Remove(key)
		Next

		List1.Clear()

		For Each kvp As KeyValuePair(Of String, Integer) In _Dictionary4
			If kvp.Value < 2 Then
				List1.Add(kvp.Key)
			End If
		Next

		For Each key As String In List1
			_Dictionary4.Remove(key)
		Next

		List1.Clear()

		For Each kvp As KeyValuePair(Of String, Integer) In _Dictionary5
			If kvp.Value < 2 Then
				List1.Add(kvp.Key)
			End If
		Next

		For Each key As String In List1
			_Dictionary5.Remove(key)
		Next

		List1.Clear()

		For Each kvp As KeyValuePair(Of String, Integer) In _Dictionary6
			If kvp.Value < 2 Then
				List1.Add(kvp.Key)
			End If
		Next

		For Each key As String In List1
			_Dictionary6.Remove(key)
		Next

		List1.Clear()

		For Each kvp As KeyValuePair(Of String, Integer) In _Dictionary7
			If kvp.Value < 2 Then
				List1.Add(kvp.Key)
			End If
		Next

		For Each key As String In List1
			_Dictionary7.Remove(key)
		Next

		List1.Clear()

		' Each label shows how many nodes take part in duplicates of its kind.
		Label5.Text = GetDuplicates(_Dictionary1)
		Label7.Text = GetDuplicates(_Dictionary2)
		Label9.Text = GetDuplicates(_Dictionary3)
		Label11.Text = GetDuplicates(_Dictionary4)
		Label13.Text = GetDuplicates(_Dictionary5)
		Label15.Text = GetDuplicates(_Dictionary6)
		Label18.Text = GetDuplicates(_Dictionary7)

		' These texts must match the strings added in ComboBox1_SelectedIndexChanged. Text that
		' matches none of them leaves _Dictionary as it was.
		Select Case ComboBox2.Text
			Case "Conventional Frequencies"
				_Dictionary = _Dictionary1
			Case "Conventional Frequencies And Tones"
				_Dictionary = _Dictionary2
			Case "Conventional Channel Names"
				_Dictionary = _Dictionary3
			Case "Trunk TGIDs"
				_Dictionary = _Dictionary4
			Case "Trunk Frequencies"
				_Dictionary = _Dictionary5
			Case "Trunk Channel Names"
				_Dictionary = _Dictionary6
			Case "Trunk UIDs"
				_Dictionary = _Dictionary7
		End Select

		' The rebuilt counts invalidate the value being shown, so it is cleared.
		_Key = String.Empty
		Label17.Text = String.Empty

	End Sub

	''' <summary>
	''' Buttons 1 to 4 call Find as next value forward, previous value backward, forward within the
	''' same value, and backward within the same value.
	''' </summary>
	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		If DBOpen = False Then
			Exit Sub
		End If
		Find(False, False)
	End Sub

	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		If DBOpen = False Then
			Exit Sub
		End If
		Find(True, False)
	End Sub

	Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
		If DBOpen = False Then
			Exit Sub
		End If
		Find(False, True)
	End Sub

	Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
		If DBOpen = False Then
			Exit Sub
		End If
		Find(True, True)
	End Sub

	Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

		If DBOpen = False Then
			Exit Sub
		End If

		If Main.DynDB_C IsNot Nothing Then

			If Main.DynDB_C.TreeView101.SelectedNode Is Nothing Then Exit Sub

			Dim T() As String = Main.DynDB_C.TreeView101.SelectedNode.Tag.ToString.Split({vbTab, vbCrLf}, StringSplitOptions.None)
			Dim Type As String = T(0)

			' Only these four kinds are counted by EnumerateSystems.
			If Type = "C-Freq" OrElse Type = "TGID" OrElse Type = "T-Freq" OrElse Type = "UnitIds" Then
				If Main.DynDB_C.TreeView101.IsSelectedNodes = False Then Exit Sub

				If MyMessageBox.Show(Me, "Delete Selected Nodes" & vbCr & vbCr & "Are You Sure?", "ProScan", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

				Dim n As TreeNode = Main.DynDB_C.TreeView101.SelectedNode
				Dim Before As Integer = 0
				' The current value's nodes are counted before and after DeleteNodes, and the
				' difference is how many were deleted. For example, a key counted 3 with 3 nodes
				' found, after one deletion leaves 2 found, drops to 3 - (3 - 2) = 2.
				If _Key <> String.Empty Then Before = Main.DynDB_C.TreeView101.Nodes.Find(_Key, True).Length
				Main.DynDB_C.DeleteNodes(False)

				' n still holds the deleted node's Name, so this checks that the deletion started
				' on a node of the value being shown.
				If _Key = n.Name AndAlso _Dictionary.ContainsKey(_Key) Then

					' The count of the shown value drops by the number of its nodes that were
					' removed.
					_Dictionary(_Key) -= Before - Main.DynDB_C.TreeView101.Nodes.Find(_Key, True).Length

					' The lists are built the same way Find builds them, so _Count indexes the
					' same entry.
					Dim List1 As New List(Of String)(_Dictionary.Keys)
					Dim List2 As New List(Of Integer)(_Dictionary.Values)

					Label5.Text = GetDuplicates(_Dictionary1)
					Label7.Text = GetDuplicates(_Dictionary2)
					Label9.Text = GetDuplicates(_Dictionary3)
					Label11.Text = GetDuplicates(_Dictionary4)
					Label13.Text = GetDuplicates(_Dictionary5)
					Label15.Text = GetDuplicates(_Dictionary6)
					Label18.Text = GetDuplicates(_Dictionary7)

					Select Case ComboBox2.Text
						Case "Conventional Frequencies", "Trunk Frequencies"
							Label17.Text = FormatFreq1_C(List1.Item(_Count)) & "   " & List2.Item(_Count) & " Times"
						Case "Conventional Frequencies And Tones"
							Dim S() As String = List1.Item(_Count).Split({vbTab, vbCrLf}, StringSplitOptions.None)
							Label17.Text = FormatFreq1_C(S(0)) & "  " & S(1) & "   " & List2.Item(_Count) & " Times"
						Case Else
							Label17.Text = List1.Item(_Count) & "   " & List2.Item(_Count) & " Times"
					End Select

				End If

				' A count below 2 is no longer a duplicate, so the value is dropped and Find
				' passes over it.
				If _Dictionary.ContainsKey(_Key) Then
					If _Dictionary(_Key) < 2 Then
						_Dictionary.Remove(_Key)
					End If
				End If

			End If

		End If

	End Sub

	Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
		Me.Close()
	End Sub

	Private Sub FillComboBox()

		If Main.DynDB_C Is Nothing Then
			Exit Sub
		End If

		' ComboBox1 is filled with MyList items, whose HiddenData ComboBox1_SelectedIndexChanged
		' reads.
		Main.DynDB_C.GetDatabaseSystemsWithSystemName(ComboBox1)

	End Sub

	Private Sub EnumerateSystems()

		If DBOpen = False Then
			Exit Sub
		End If

		If Main.DynDB_C.TreeView101.Nodes.Count = 0 Then
			Exit Sub
		End If

		' An error while scanning moves on to the next statement instead of ending the count.
		On Error Resume Next

		Main.fMain.Cursor = Cursors.WaitCursor
		Me.Cursor = Cursors.WaitCursor
		' DoEvents lets the wait cursor appear before the long scan.
		Application.DoEvents()

		_Dictionary1 = New Dictionary(Of String, Integer)
		_Dictionary2 = New Dictionary(Of String, Integer)
		_Dictionary3 = New Dictionary(Of String, Integer)(StringComparer.InvariantCultureIgnoreCase)
		_Dictionary4 = New Dictionary(Of String, Integer)
		_Dictionary5 = New Dictionary(Of String, Integer)
		_Dictionary6 = New Dictionary(Of String, Integer)(StringComparer.InvariantCultureIgnoreCase)
		_Dictionary7 = New Dictionary(Of String, Integer)

		' Old Names are cleared so that nodes keyed for another kind do not match Nodes.Find. Only
		' nodes of the chosen kind get a Name below.
		TreeViewEmptyKey()

		Dim S() As String

		' The tree is walked four levels deep (working area, system, data, service type), and only
		' the fourth-level nodes are counted.
		For Each WorkingAreaNode As TreeNode In Main.DynDB_C.TreeView101.Nodes

			For Each SystemNode As TreeNode In WorkingAreaNode.Nodes

				For Each DataNode As TreeNode In SystemNode.Nodes

					For Each ServiceTypeNode As TreeNode In DataNode.Nodes

						Dim Favorite As String = Main.DynDB_C.GetFavoriteSystemName(ServiceTypeNode)

						Dim Select1 As Boolean = False

						' "ALL FAVORITES" takes every node. An "ALL SYSTEMS" entry matches on the
						' text before the first Chr(149) of both strings. Any other entry must
						' equal the trimmed favorite name.
						If ComboBox1.Text = "ALL FAVORITES" Then
							Select1 = True

						ElseIf ComboBox1.Text.Contains(" " & Chr(149) & " ALL SYSTEMS") Then

							If ComboBox1.Text.Split(Chr(149))(0).Trim = Favorite.Split(Chr(149))(0).Trim Then
								Select1 = True
							End If

						ElseIf ComboBox1.Text.Trim = Favorite.Trim Then
							Select1 = True

						End If

						If Select1 Then

							' Tag field 0 is the kind, field 3 the channel name, field 5 the
							' frequency or TGID, field 7 the tone, and field 4 the UID for
							' UnitIds.
							S = ServiceTypeNode.Tag.ToString.Split({vbTab, vbCrLf}, StringSplitOptions.None)

							Select Case S(0)
								Case "C-Freq"
									' Val gives a Double, and only a non-zero value passes.
									' "154.250" gives 154.25 and is counted, while "" or "0" gives
									' 0 and is skipped. The channel name is counted either way.
									If Val(S(5)) Then
										If _Dictionary1.ContainsKey(S(5)) = False Then
											_Dictionary1.Add(S(5), 0)
										End If
										_Dictionary1(S(5)) += 1
										If ComboBox2.Text = "Conventional Frequencies" Then
											ServiceTypeNode.Name = S(5)
										End If
										' The key joins frequency and tone with a tab, and Find
										' splits it on that tab to show the two parts apart.
										If _Dictionary2.ContainsKey(S(5) & vbTab & S(7)) = False Then
											_Dictionary2.Add(S(5) & vbTab & S(7), 0)
										End If
										_Dictionary2(S(5) & vbTab & S(7)) += 1
										If ComboBox2.Text = "Conventional Frequencies And Tones" Then
											ServiceTypeNode.Name = S(5) & vbTab & S(7)
										End If
									End If
									S(3) = S(3).Trim
									If S(3) <> String.Empty Then
										If _Dictionary3.ContainsKey(S(3)) = False Then
											_Dictionary3.Add(S(3), 0)
										End If
										_Dictionary3(S(3)) += 1
										If ComboBox2.Text = "Conventional Channel Names" Then
											ServiceTypeNode.Name = S(3)
										End If
									End If

								Case "TGID"
									' A TGID must also be non-blank before it is counted.
									If S(5).Trim <> String.Empty AndAlso Val(S(5)) Then
										If _Dictionary4.ContainsKey(S(5)) = False Then
											_Dictionary4.Add(S(5), 0)
										End If
										_Dictionary4(S(5)) += 1
										If ComboBox2.Text = "Trunk TGIDs" Then
											ServiceTypeNode.Name = S(5)
										End If
									End If

									S(3) = S(3).Trim
									If S(3).Trim <> String.Empty Then
										If _Dictionary6.ContainsKey(S(3)) = False Then
											_Dictionary6.Add(S(3), 0)
										End If
										_Dictionary6(S(3)) += 1
										If ComboBox2.Text = "Trunk Channel Names" Then
											ServiceTypeNode.Name = S(3)
										End If
									End If

								Case "T-Freq"
									If Val(S(5)) Then
										If _Dictionary5.ContainsKey(S(5)) = False Then
											_Dictionary5.Add(S(5), 0)
										End If
										_Dictionary5(S(5)) += 1
										If ComboBox2.Text = "Trunk Frequencies" Then
											ServiceTypeNode.Name = S(5)
										End If
									End If

								Case "UnitIds"
									' UIDs are read from field 4 rather than field 5.
									If Val(S(4)) Then
										If _Dictionary7.ContainsKey(S(4)) = False Then
											_Dictionary7.Add(S(4), 0)
										End If
										_Dictionary7(S(4)) += 1
										If ComboBox2.Text = "Trunk UIDs" Then
											ServiceTypeNode.Name = S(4)
										End If
									End If

							End Select

						End If

					Next

				Next

			Next

		Next

		Main.fMain.Cursor = Cursors.Arrow
		Me.Cursor = Cursors.Arrow

	End Sub

	Private Sub Find(ByVal Reverse As Boolean, ByVal FindSame As Boolean)

		Try

			' These static locals keep their values between clicks. Index is the position, among
			' the nodes of the current value, of the node last selected.
			Static Index As Integer = -1

			Static LastKey As String
			Static LastSelectedIndex1 As Integer
			Static LastSelectedIndex2 As Integer

			' With every map empty, the labels and the position are reset.
			If _Dictionary1.Count + _Dictionary2.Count + _Dictionary3.Count + _Dictionary4.Count + _Dictionary5.Count + _Dictionary6.Count + _Dictionary7.Count = 0 Then
				Label5.Text = "0"
				Label7.Text = "0"
				Label9.Text = "0"
				Label11.Text = "0"
				Label13.Text = "0"
				Label15.Text = "0"
				Label18.Text = "0"
				Label17.Text = String.Empty
				_Count = 0
				Index = -1
				Exit Sub
			End If

			If _Dictionary.Count = 0 Then
				_Count = 0
				Index = -1
				Exit Sub
			End If

			' Keys and Values of an unchanged Dictionary enumerate in the same order, so List1(i)
			' and List2(i) belong to one entry.
			Dim List1 As New List(Of String)(_Dictionary.Keys)
			Dim List2 As New List(Of Integer)(_Dictionary.Values)

			' A different system or kind restarts from the first value.
			If LastSelectedIndex1 <> ComboBox1.SelectedIndex OrElse LastSelectedIndex2 <> ComboBox2.SelectedIndex Then
				_Count = 0
				Index = -1
			End If

			LastSelectedIndex1 = ComboBox1.SelectedIndex
			LastSelectedIndex2 = ComboBox2.SelectedIndex

			' The map may have shrunk since the last call, for example after Button5 removed an
			' entry.
			If _Count >= List2.Count Then
				_Count = 0
			End If

			Dim Times As Integer = List2.Item(_Count)

			' Take keys A counted 2 and B counted 3, starting with _Count 0 and Index -1. Forward
			' selects A node 0, then A node 1. On the next call Index reaches 2, so _Count becomes
			' 1 and Index 0, giving B node 0. After B's last node the position wraps to A.
			If Reverse = False Then

				Index += 1
				If Index >= Times Then
					If FindSame = False Then
						_Count += 1
					End If
					If _Count >= _Dictionary.Count Then
						_Count = 0
					End If
					Index = 0
				End If

			Else

				' Going backward from A node 0, Index drops to -1, _Count wraps to the last key,
				' and Index becomes that key's count minus 1, which is its last node.
				Index -= 1
				If Index <= -1 Then
					If FindSame = False Then
						_Count -= 1
					End If
					If _Count <= -1 Then
						_Count = _Dictionary.Count - 1
					End If
					Index = List2.Item(_Count) - 1
				End If

			End If

			_Key = List1.Item(_Count)
			Times = List2.Item(_Count)

			' With FindSame the value never changes, so a key different from the last one shown
			' ends the step without selecting anything. LastKey is updated only after this check.
			If FindSame AndAlso _Key <> LastKey Then Exit Sub

			LastKey = _Key

			If Index < 0 Then Exit Sub

			With Main.DynDB_C
				Dim nn As TreeNode() = .TreeView101.Nodes.Find(_Key, True)
				' Fewer nodes may carry the key than its count says, in which case nothing is
				' selected.
				If Index >= nn.Length Then Exit Sub
				Dim S() As String = GetFirstLevelTag(nn(Index)).Split({vbTab, vbCrLf}, StringSplitOptions.None)
				.TreeView101.SelectedNode = nn(Index)
				If .TreeView101.IsSelectedNodes Then
					.TreeView101.SelectedNode.EnsureVisible()
				End If

				Label5.Text = GetDuplicates(_Dictionary1)
				Label7.Text = GetDuplicates(_Dictionary2)
				Label9.Text = GetDuplicates(_Dictionary3)
				Label11.Text = GetDuplicates(_Dictionary4)
				Label13.Text = GetDuplicates(_Dictionary5)
				Label15.Text = GetDuplicates(_Dictionary6)
				Label18.Text = GetDuplicates(_Dictionary7)

				' Frequency keys are formatted with FormatFreq1_C, and the frequency-and-tone key
				' is shown as its two tab-separated parts.
				Select Case ComboBox2.Text
					Case "Conventional Frequencies", "Trunk Frequencies"
						Label17.Text = FormatFreq1_C(_Key) & "   " & Times & " Times"
					Case "Conventional Frequencies And Tones"
						Dim s2() As String = _Key.Split({vbTab, vbCrLf}, StringSplitOptions.None)
						Label17.Text = FormatFreq1_C(s2(0)) & "  " & s2(1) & "   " & Times & " Times"
					Case Else
						Label17.Text = _Key & "   " & Times & " Times"
				End Select

			End With

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Adds up the counts of values seen more than once. For example, counts A 3, B 2 and C 1 give
	''' 5. The result starts at 0, so an empty map gives 0.
	''' </summary>
	Private Function GetDuplicates(ByVal Dictionary As Dictionary(Of String, Integer)) As Integer

		For Each kvp As KeyValuePair(Of String, Integer) In Dictionary
			If kvp.Value > 1 Then
				GetDuplicates += kvp.Value
			End If
		Next

	End Function

	''' <summary>
	''' Clears Name on every ServiceTypeNode and on every node one level below it.
	''' </summary>
	Private Sub TreeViewEmptyKey()

		' Without this, Names left over from an earlier count would make Nodes.Find return nodes
		' of another kind.
		For Each WorkingAreaNode As TreeNode In Main.DynDB_C.TreeView101.Nodes

			For Each SystemNode As TreeNode In WorkingAreaNode.Nodes

				For Each DataNode As TreeNode In SystemNode.Nodes

					For Each ServiceTypeNode As TreeNode In DataNode.Nodes

						ServiceTypeNode.Name = String.Empty

						For Each n As TreeNode In ServiceTypeNode.Nodes

							n.Name = String.Empty

						Next

					Next

				Next

			Next

		Next

	End Sub

End Class
