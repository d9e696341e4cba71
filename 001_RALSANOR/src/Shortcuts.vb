' Turns a user-edited Shortcuts.txt into hotkey entries and carries them out on the connected
' scanner. ReadShortcutsFile parses each line into a ShortcutsA in ShortcutsList and normalizes
' and marks its hotkey. RegisterGlobalHotKeys then registers the global entries with Windows and
' records them in RegisterHotKeysList, which UnregisterGlobalHotKeys releases before the next
' read. Non-global hotkeys are matched from key events in ApplicatioHotKeys, and actions end in
' ExecuteShortcuts, which sends a volume or squelch command or walks the scanner menu key by key
' while reading back the display. Option Compare Text makes every = and <> on strings here ignore
' case, so file text and display text match in any case.
Option Compare Text

Imports System.Text

Friend Module Shortcuts

#Region "Public Variables"

	''' <summary>
	''' Holds one entry per accepted line, in file order, including the Edit Shortcuts entry. Hotkey
	''' text may carry an "invalid " or "duplicate " prefix from parsing, or an " in_use" suffix
	''' from a failed registration, and registration and key matching test for these marks.
	''' </summary>
	Public ShortcutsList As New List(Of ShortcutsA)

	''' <summary>
	''' Each element is {hotkey id as text, action text} for a registration that succeeded;
	''' UnregisterGlobalHotKeyyHelper passes the ids back to UnregisterHotKey.
	''' </summary>
	Public RegisterHotKeysList As New List(Of String())

#End Region

#Region "Create and Read Shortcuts Text File"

	Public Sub CreateShortcutFile()

		' The default file is written only when none exists, so a user's edits are never replaced;
		' any write error is swallowed silently.
		If Not IO.File.Exists(ProgramDataFilesPath & "Shortcuts.txt") Then

			Try

				Dim sb As New StringBuilder

				' Lines starting with # are help text that ReadShortcutsFile strips; only the
				' EditFileHotkey line and the three lines at the end become entries.
				sb.Append("# SHORTCUTS.TXT FILE" & vbCrLf)
				sb.Append(vbCrLf)
				sb.Append("# Assigned Hotkey for editing this file" & vbCrLf)
				sb.Append(vbCrLf)
				sb.Append("EditFileHotkey Ctrl+E" & vbCrLf)
				sb.Append(vbCrLf)
				sb.Append("# Usage:" & vbCrLf)
				sb.Append("# Label, Hotkey G (G means global and is optional), Type (Menu, Vol, or Sq), {Menu sequence, Vol value, or Sq value}" & vbCrLf)
				sb.Append(vbCrLf)
				sb.Append("# Hotkeys keys are optional. Use combination of Ctrl, Alt, Shift, & key. Example: Ctrl+Alt+Shift+A" & vbCrLf)
				sb.Append("# Valid keys are A-Z, 0-9, & F1-F12" & vbCrLf)
				sb.Append("# ""G"" appended to the hot key indicates that it's a global hotkey and ProScan doesn't need to have the focus." & vbCrLf)
				sb.Append("# Avoid hotkeys that are commonly used by Windows or other applications." & vbCrLf)
				sb.Append(vbCrLf)

				sb.Append("# Text not case sensitive. Spelling must match exactly." & vbCrLf)
				sb.Append("# Text after # (pound) characters ignored." & vbCrLf)
				sb.Append("# Special Menu commands ""Menu Out"" for the menu sequence that stays in menu. ""Menu Top"" goes to the 1st item in the menu. See the examples." & vbCrLf)
				sb.Append(vbCrLf)

				sb.Append("# EXAMPLES:" & vbCrLf)
				sb.Append("#   All scanner types except earlier non-DMA types" & vbCrLf)
				sb.Append("# Volume 5, Ctrl+1 G, Vol {5}" & vbCrLf)
				sb.Append("# Volume 20%, Ctrl+Alt+1, Vol {20%}" & vbCrLf)
				sb.Append("# Squelch 8, Ctrl+Alt+Shitft+1, Sq {8}" & vbCrLf)
				sb.Append("# Squelch 25%, Shift+F1, Sq {25%}" & vbCrLf)
				sb.Append("#   BC780XLT" & vbCrLf)
				sb.Append("# Screen Mask Off, Ctrl+5, Menu {System Data, Screen Mask, Off, Menu Out}" & vbCrLf)
				sb.Append("# Screen Mask On, Ctrl+6, Menu {System Data, Screen Mask, On, Menu Out}" & vbCrLf)
				sb.Append("# Edit Search Bank 2, Ctrl+7, Menu {Search Event, Search Bank, Bank 2, Edit Range, Enter Lower=119.3, Menu Out}" & vbCrLf)
				sb.Append("#   BC796D" & vbCrLf)
				sb.Append("# Screen Mask Off, Ctrl+8, Menu {System Option, Screen Mask, Off, Menu Out}" & vbCrLf)
				sb.Append("# Screen Mask On, Ctrl+9, Menu {System Option, Screen Mask, On, Menu Out}" & vbCrLf)
				sb.Append("# Service Search - Ham, Alt+2, Menu {Service Option, HAM Radio, Menu Out}" & vbCrLf)
				sb.Append("#   BCD996P2" & vbCrLf)
				sb.Append("# Close Call Off, Alt+3, Menu {Close Call, Set CC Mode, Off, Menu Out}" & vbCrLf)
				sb.Append("# Close Call DND, Alt+4, Menu {Close Call, Set CC Mode, CC DND, Menu Out}" & vbCrLf)
				sb.Append("# Show Firmware Version DMA, Alt+5, Menu {Settings, See Scanner Info, Firmware Version}" & vbCrLf)
				sb.Append("# Unit ID on, Alt+6, Menu {Settings, Disp. Unit ID, On}" & vbCrLf)
				sb.Append("#   BCD536HP" & vbCrLf)
				sb.Append("# Set my Zip, Ctrl+Shift+1, Menu {Set Your Location, Enter Zip Code, USA=90012, Menu Out}" & vbCrLf)
				sb.Append("# IP Info, Alt+F1, Menu {Wi-Fi Setup, Show Wi-Fi Information}" & vbCrLf)
				sb.Append("# Show Firmware Version,Ctrl+Alt+1, Menu {Settings, See Scanner Information, Firmware Version}" & vbCrLf)
				sb.Append("# Main Menu, Ctrl+M, Menu {}" & vbCrLf)
				sb.Append("# Custom Search, Ctrl+F1, Menu {Search for, Custom Search}" & vbCrLf)
				sb.Append("#   SDS200" & vbCrLf)
				sb.Append("# Firmware Version, Alt+8, Menu {Settings, See Scanner Information, Firmware Version}" & vbCrLf)
				sb.Append("# DB Version, Alt+9, Menu {Manage Full Database, Information}" & vbCrLf)
				sb.Append("# IP Info, Alt+0, Menu {Settings, LAN Settings, Show IPs}" & vbCrLf)
				sb.Append("# Close Call Off, Alt+F2, Menu {Close Call, Set CC Mode, Off, Menu Out}" & vbCrLf)
				sb.Append("# Close Call DND, Alt+F3, Menu {Close Call, Set CC Mode, CC DND, Menu Out}" & vbCrLf)
				sb.Append("# Set All Lists Off, Alt+F5, Menu {Set Scan Selection, Set All Lists Off}" & vbCrLf)
				sb.Append("# Set All Lists On, Alt+F6, Menu {Set Scan Selection, Set All Lists On}" & vbCrLf)
				sb.Append("# Favorite 1 On With Detailed View, Alt+0, Menu {Set Scan Selection, Manage Quick Keys Status, Favorites Quick Key, 01:Favorite 1=On, Menu Top, Display Options, Set Scan Display Mode, Detail Mode, Menu Out}" & vbCrLf)
				sb.Append(vbCrLf)

				' Ctrl+1 G becomes a global Ctrl+1 hotkey; the other two are application-only Alt
				' hotkeys that run menu sequences.
				sb.Append("Volume 5, Ctrl+1 G, Vol {5}" & vbCrLf)
				sb.Append("My 200 - Firmware Version, Alt+A, Menu {Settings, See Scanner Information, Firmware Version}" & vbCrLf)
				sb.Append("My 200 - DB Version, Alt+1, Menu {Manage Full Database, Information}" & vbCrLf)

				IO.File.WriteAllText(ProgramDataFilesPath & "Shortcuts.txt", sb.ToString)

			Catch ex As Exception
			End Try

		End If

	End Sub

	''' <summary>
	''' Rebuilds ShortcutsList from the file and re-registers global hotkeys. Each line is trimmed
	''' and cut at its first #, and blank results are skipped. An EditFileHotkey line yields the
	''' Edit Shortcuts entry, and any other line needs at least three comma-separated fields. An
	''' error while reading stops the parse but keeps the entries already added, and registration
	''' still runs. When the file is missing the list stays empty and nothing is registered.
	''' </summary>
	Public Sub ReadShortcutsFile()

		ShortcutsList.Clear()

		' Old registrations are released before the rebuild; RegisterHotKeysList itself is only
		' emptied when registration runs again.
		UnregisterGlobalHotKeys()

		If IO.File.Exists(ProgramDataFilesPath & "Shortcuts.txt") Then

			Try

				Dim data() As String = IO.File.ReadAllLines(ProgramDataFilesPath & "Shortcuts.txt")
				Dim dupCheck As New List(Of String)
				Dim pos As Integer
				Dim s As String
				Dim foundG As Boolean

				For i As Integer = 0 To data.Length - 1

					data(i) = data(i).Trim

					If Not data(i) = String.Empty Then

						' Everything from the first # on is a comment, so a # cannot appear inside
						' a label or menu name.
						pos = data(i).IndexOf("#")

						If pos > -1 Then
							data(i) = data(i).Substring(0, pos).Trim
						End If

						' A line that held only a comment is empty now and is skipped.
						If Not data(i) = String.Empty Then

							If (data(i).ToLower.StartsWith("editfilehotkey")) Then

								pos = data(i).ToLower.IndexOf("editfilehotkey")

								' 14 is the length of "editfilehotkey". Commas are dropped, so
								' "EditFileHotkey, Ctrl+E" also leaves "Ctrl+E".
								s = data(i).Substring(pos + 14).Replace(",", String.Empty).Trim
								foundG = False

								If Not s = String.Empty Then

									' A trailing " G" marks a global hotkey and is removed before
									' validation: "Ctrl+E G" becomes "Ctrl+E" with foundG set. The
									' test runs on lowered text, so " g" works too.
									If s.ToLower.EndsWith(" g") Then
										foundG = True
										s = s.Substring(0, s.Length - 2)
									End If

									s = ValidateAndCasingHotkeys(s)

									' dupCheck holds the normalized hotkeys seen so far. On a
									' repeat, each earlier entry with that hotkey and the new one
									' get a "duplicate " prefix, so none of them is registered or
									' matched. A third repeat marks only itself, since the earlier
									' ones no longer compare equal.
									If Not dupCheck.Contains(s) Then

										dupCheck.Add(s)

									Else

										For Each v As ShortcutsA In ShortcutsList
											If v.Hotkey = s Then
												v.Hotkey = "duplicate " & v.Hotkey
											End If
										Next

										s = "duplicate " & s

									End If

								End If

								' An EditFileHotkey line with no key still adds the entry, with an
								' empty hotkey and no global flag.
								ShortcutsList.Add(New ShortcutsA("Edit Shortcuts", s, foundG, "Edit Shortcuts"))

							Else

								' The fields are label, hotkey, then the action. The action may
								' itself contain commas, so the Add below rejoins it from field 2
								' onward.
								Dim sArray() As String = data(i).Split(",")

								' Lines with fewer than three fields are dropped silently.
								If sArray.Length > 2 Then

									Dim [global] As Boolean = False

									sArray(1) = sArray(1).Trim

									' An empty hotkey field is kept as it is: the entry exists
									' with no key, is never global and takes no part in the
									' duplicate check.
									If Not sArray(1) = String.Empty Then

										If sArray(1).ToLower.EndsWith(" g") Then
											[global] = True
											sArray(1) = sArray(1).Substring(0, sArray(1).Length - 2)
										End If

										sArray(1) = ValidateAndCasingHotkeys(sArray(1))

										If Not dupCheck.Contains(sArray(1)) Then

											dupCheck.Add(sArray(1))

										Else

											For Each v As ShortcutsA In ShortcutsList
												If v.Hotkey = sArray(1) Then
													v.Hotkey = "duplicate " & v.Hotkey
												End If
											Next

											sArray(1) = "duplicate " & sArray(1)

										End If

									End If

									' Example: "Volume 5, Ctrl+1 G, Vol {5}" gives label "Volume
									' 5", hotkey "Ctrl+1", global True and action "Vol {5}"; "Main
									' Menu, Ctrl+M, Menu {}" keeps the action "Menu {}".
									ShortcutsList.Add(New ShortcutsA(sArray(0).Trim, sArray(1), [global], String.Join(",", sArray, 2, sArray.Length - 2).Trim))

								End If

							End If

						End If

					End If

				Next

			Catch ex As Exception
			End Try

			RegisterGlobalHotKeys()

			' A read made before ScannerControl1 exists skips only the list box refresh.
			If Not ScannerControl1 Is Nothing Then
				ScannerControl1.RefreshListbox()
			End If

		End If

	End Sub

	''' <summary>
	''' Normalizes a hotkey and prefixes "invalid " when it breaks the format. Spaces are removed
	''' and each +-separated part is title-cased. Every part but the last must be Ctrl, Alt or
	''' Shift, and the last part must be F1 to F12 or a single 0-9 or A-Z. Examples: "ctrl + alt+f5"
	''' returns "Ctrl+Alt+F5"; "A" returns "invalid A" because a lone key has no modifier; "Ctrl++A"
	''' returns "invalid Ctrl++A" because the empty middle part is not a modifier.
	''' </summary>
	Private Function ValidateAndCasingHotkeys(InString As String) As String

		InString = InString.Replace(" ", String.Empty)

		Dim sArray() As String = InString.Split("+")

		Dim foundGoodArray As Boolean = True
		Dim foundGoodKey As Boolean = False

		For i As Integer = 0 To sArray.Length - 1

			' An empty part, which comes from a doubled or trailing +, can't take Substring(0, 1),
			' so it is left empty.
			If sArray(i).Length = 0 Then
				sArray(i) = sArray(i).ToUpper
			Else
				sArray(i) = sArray(i).Substring(0, 1).ToUpper & sArray(i).Substring(1).ToLower
			End If

			If i < sArray.Length - 1 Then

				' Equals is an ordinal, case-sensitive test, and it works here because the part
				' was just title-cased.
				If Not sArray(i).Equals("Ctrl") AndAlso Not sArray(i).Equals("Alt") AndAlso Not sArray(i).Equals("Shift") Then
					foundGoodArray = False
				End If

			End If

			' Only the last part of a hotkey that has at least one modifier can supply the key.
			' Asc values 48-57 and 65-90 are the ASCII digits and capital letters.
			If sArray.Length > 1 AndAlso i = sArray.Length - 1 Then

				If sArray(i).Trim <> String.Empty Then

					If sArray(i) = "F1" OrElse sArray(i) = "F2" OrElse sArray(i) = "F3" OrElse sArray(i) = "F4" OrElse
						sArray(i) = "F5" OrElse sArray(i) = "F6" OrElse sArray(i) = "F7" OrElse sArray(i) = "F8" OrElse
						sArray(i) = "F9" OrElse sArray(i) = "F10" OrElse sArray(i) = "F11" OrElse sArray(i) = "F12" Then

						foundGoodKey = True

					ElseIf sArray(i).Length = 1 Then

						Dim a As Integer = Asc(sArray(i))

						If (a > 47 AndAlso a < 58) OrElse
						   (a > 64 AndAlso a < 91) Then
							foundGoodKey = True
						End If

					End If

				End If

			End If

		Next

		InString = String.Join("+", sArray)

		' A bad modifier and a bad key get the same prefix, with the normalized text kept after
		' it, as in "invalid Ctrl+Q1".
		If Not foundGoodArray OrElse Not foundGoodKey Then
			InString = "invalid " & InString
		End If

		Return InString

	End Function

#End Region

#Region "Execute Shortcuts"

	''' <summary>
	''' Set while an action runs; a second call that arrives meanwhile returns at once and is not
	''' queued.
	''' </summary>
	Private alreadyExecutingShortcuts As Boolean

	''' <summary>
	''' Dispatches an action by its leading word, Menu, Vol or Sq, in any case. Menu actions use the
	''' LCD route for the five models in the first case and the STS route for the other listed
	''' models. Volume and squelch do nothing on those five models. An action with any other prefix,
	''' or a radio type that isn't listed, does nothing.
	''' </summary>
	Public Sub ExecuteShortcuts(InString As String)

		If alreadyExecutingShortcuts Then Exit Sub
		alreadyExecutingShortcuts = True

		If InString.Trim.ToLower.StartsWith("menu") Then
			Select Case _RadioType
				Case RadioType.BC250D, RadioType.BC296D, RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
					ExecuteShortcutsMenuNonDMA(InString)
				Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC,
					RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD436HP, RadioType.BCD536HP, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2,
					RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100,
					RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBCD436PT, RadioType.UBCD536PT, RadioType.UBC125XLT, RadioType.UBC126AT
					ExecuteShortcutsMenuDMA(InString)
			End Select
		ElseIf InString.Trim.ToLower.StartsWith("vol") Then
			Select Case _RadioType
				Case RadioType.BC250D, RadioType.BC296D, RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
					'Do nothing
				Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC,
					RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD436HP, RadioType.BCD536HP, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2,
					RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100,
					RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBCD436PT, RadioType.UBCD536PT, RadioType.UBC125XLT, RadioType.UBC126AT
					ExecuteShortcutsVolume(InString)
			End Select
		ElseIf InString.Trim.ToLower.StartsWith("sq") Then
			Select Case _RadioType
				Case RadioType.BC250D, RadioType.BC296D, RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
					'Do nothing
				Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC,
					RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD436HP, RadioType.BCD536HP, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2,
					RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100,
					RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBCD436PT, RadioType.UBCD536PT, RadioType.UBC125XLT, RadioType.UBC126AT
					ExecuteShortcutsSquelch(InString)
			End Select
		End If

		alreadyExecutingShortcuts = False

	End Sub

	''' <summary>
	''' Runs a menu sequence on the five LCD-command models. It first presses KEY11 until the
	''' display shows the model's first top-menu line. Each item is then either Menu Out or Menu
	''' Top, or a name, optionally written as Name=Value. A name is searched for by pressing KEY08
	''' between reads and is selected with KEY04. An unmatched name shows a message, and the rest of
	''' the sequence is skipped.
	''' </summary>
	Private Sub ExecuteShortcutsMenuNonDMA(InString As String)

		Dim sArray() As String = ExtractData(InString).Split(",")

		Dim ExitSubEarly As Boolean = False
		Dim foundMenuOutMenuTop As Boolean = False
		Dim displayData As String = String.Empty

		SendToScannerMultipleTimesStart()

		For i As Integer = 0 To 20

			' The wait gives up silently after 21 reads, and the sequence then runs from wherever
			' the menu is.
			displayData = GetLCD()

			Select Case _RadioType
				Case RadioType.BC250D, RadioType.BC296D
					If displayData.Contains("1:SERVICE OPTION") Then
						Exit For
					End If
				Case RadioType.BC780XLT
					If displayData.Contains("1:SYSTEM DATA") Then
						Exit For
					End If
				Case RadioType.BC785D, RadioType.BC796D
					If displayData.Contains("1:SERVICE OPTION") Then
						Exit For
					End If
			End Select
			d("i=" & i & "  tempString=" & displayData)

			SendToScannerMultipleTimes("KEY11" & vbCr)

		Next

		For Each s As String In sArray

			s = s.Trim

			If Not s = String.Empty Then

				d("s=                        " & s)

				foundMenuOutMenuTop = False

				' A name may carry a value after =, as in "Enter Lower=119.3". With more than one
				' =, the value is ignored and the item is only selected.
				Dim data1() As String = s.Split("=")

				data1(0) = data1(0).Trim

				If data1(0).ToLower.Equals("menu out") OrElse data1(0).ToLower.Equals("menu top") Then

					For i As Integer = 0 To 20

						displayData = GetLCD()

						Select Case _RadioType
							Case RadioType.BC250D, RadioType.BC296D
								If displayData.Contains("1:SERVICE OPTION") Then
									Exit For
								End If
							Case RadioType.BC780XLT
								If displayData.Contains("1:SYSTEM DATA") Then
									Exit For
								End If
							Case RadioType.BC785D, RadioType.BC796D
								If displayData.Contains("1:SERVICE OPTION") Then
									Exit For
								End If
						End Select
						d("i=" & i & "  tempString=" & displayData)

						SendToScannerMultipleTimes("KEY11" & vbCr)

					Next

					' Once the display is back at the top-menu line, one more KEY11 is sent for
					' Menu Out and two for Menu Top.
					SendToScannerMultipleTimes("KEY11" & vbCr)

					If data1(0).ToLower.Equals("menu top") Then
						SendToScannerMultipleTimes("KEY11" & vbCr)
					End If

					foundMenuOutMenuTop = True

				End If

				If Not foundMenuOutMenuTop Then

					If data1.Length = 2 Then
						data1(1) = data1(1).Trim
					End If

					' GetScannerSelectedMenuItem strips the cursor and the item number, so the
					' name compares directly with the file's text, ignoring case.
					displayData = GetScannerSelectedMenuItem(GetLCD())

					Dim displayDataTrimmed As String = displayData.Trim

					For i As Integer = 0 To 20

						' Returning here skips SendToScannerMultipleTimesEnd, so the poll timer is
						' not restarted while the program closes.
						If ProgramClosing Then
							Exit Sub
						End If

						d("displayData=" & displayDataTrimmed)
						d("data1(0)=      " & data1(0))

						' Example: on a match, "Enter Lower=119.3" sends KEY02 1, KEY02 1, KEY02
						' 9, KEY03 for the point, then KEY02 3, reading the LCD after each, and
						' then KEY04. Any other character in the value is skipped.
						If displayDataTrimmed = data1(0) Then

							If data1.Length = 2 Then
								For Each c As Char In data1(1)
									If c = "." Then
										SendToScannerMultipleTimes("KEY03" & vbCr)
									ElseIf IsNumericStr(c) Then
										SendToScannerMultipleTimes("KEY02 " & c & vbCr)
									End If
									GetLCD()
								Next
							End If

							SendToScannerMultipleTimes("KEY04" & vbCr)
							GetLCD()

							Exit For

						Else

							SendToScannerMultipleTimes("KEY08" & vbCr)
							displayData = GetScannerSelectedMenuItem(GetLCD())
							displayDataTrimmed = displayData.Trim

						End If

						' This check comes after the KEY08, so a name gets 21 comparisons and 21
						' presses before the message. ExitSubEarly then skips the remaining items.
						If i > 19 Then

							Message(fMain, "Something Went Wrong" & vbCr & vbCr & """" & data1(0) & """ didn't match" & vbCr & vbCr & "Check menu items and spelling, then try again", False)

							ExitSubEarly = True
							Exit For

						End If

					Next

				End If

				If ExitSubEarly Then
					Exit For
				End If

			End If

		Next

		SendToScannerMultipleTimesEnd()

	End Sub

	''' <summary>
	''' Runs a menu sequence on the STS-command models. It first presses KEY,M,P until the status
	''' text contains "-- M E N U --", for up to 21 reads. Each item is then handled as in the LCD
	''' version. Here KEY,&gt;,P moves to the next entry, KEY,E,P selects, and a value is typed one
	''' character per key command.
	''' </summary>
	Private Sub ExecuteShortcutsMenuDMA(InString As String)

		Dim sArray() As String = ExtractData(InString).Split(",")

		Dim ExitSubEarly As Boolean = False
		Dim foundQuickKey As Boolean = False
		Dim foundMenuOutMenuTop As Boolean = False
		Dim displayData As String = String.Empty
		Dim tries As Integer

		SendToScannerMultipleTimesStart()

		For i As Integer = 0 To 20

			displayData = GetSTS()

			If displayData.Contains("-- M E N U --") Then
				Exit For
			End If
			d("i=" & i & "  tempString=" & displayData)

			SendToScannerMultipleTimes("KEY,M,P" & vbCr)

		Next

		For Each s As String In sArray

			s = s.Trim

			If Not s = String.Empty Then

				d("s=                        " & s)

				foundMenuOutMenuTop = False

				' Once set, this stays True for the rest of the sequence, so later items also get
				' the longer search limit.
				If s.ToLower.Contains("quick key") Then
					foundQuickKey = True
				End If

				Dim data1() As String = s.Split("=")

				' "..." is removed from both the file's names and the display's, so an item shown
				' with an ellipsis still matches.
				data1(0) = data1(0).Replace("...", String.Empty).Trim

				If data1(0).ToLower.Equals("menu out") OrElse data1(0).ToLower.Equals("menu top") Then

					For i As Integer = 0 To 20

						displayData = GetSTS()

						If displayData.Contains("-- M E N U --") Then
							Exit For
						End If
						d("i=" & i & "  tempString=" & displayData)

						SendToScannerMultipleTimes("KEY,M,P" & vbCr)

					Next

					SendToScannerMultipleTimes("KEY,M,P" & vbCr)

					If data1(0).ToLower.Equals("menu top") Then
						SendToScannerMultipleTimes("KEY,M,P" & vbCr)
					End If

					foundMenuOutMenuTop = True

				End If

				If Not foundMenuOutMenuTop Then

					If data1.Length = 2 Then
						data1(1) = data1(1).Trim
					End If

					' CleanASCII drops non-printable characters before the display text is split
					' on ":" into a name and a current value. With three parts, the first two form
					' the name, so "01:Favorite 1:On" gives name "01:Favorite 1" and value "On",
					' which matches the file item "01:Favorite 1=On". Any parts after the third
					' are dropped.
					displayData = CleanASCII(GetScannerSelectedMenuItem(GetSTS()))

					Dim displayDataArray() As String = displayData.Split(":")

					If displayDataArray.Length > 2 Then
						displayDataArray(0) = String.Join(":", displayDataArray, 0, 2)
						displayDataArray(1) = String.Join(":", displayDataArray, 2, 1)
					End If

					displayDataArray(0) = displayDataArray(0).Replace("...", String.Empty).Trim

					If displayDataArray.Length > 1 Then
						displayDataArray(1) = displayDataArray(1).Trim
					End If

					For i As Integer = 0 To 125

						If ProgramClosing Then
							Exit Sub
						End If

						If displayDataArray(0) = data1(0) Then

							If data1.Length = 1 Then

								SendToScannerMultipleTimes("KEY,E,P" & vbCr)
								GetSTS()

							ElseIf data1.Length = 2 Then

								' When the display shows no current value, the value is keyed in
								' between two enters, one KEY,c,P per character. "USA=90012" sends
								' KEY,9,P, KEY,0,P, KEY,0,P, KEY,1,P and KEY,2,P.
								If displayDataArray.Length = 1 Then

									SendToScannerMultipleTimes("KEY,E,P" & vbCr)
									GetSTS()

									For Each c As Char In data1(1)

										SendToScannerMultipleTimes("KEY," & c & ",P" & vbCr)
										GetSTS()

									Next

									SendToScannerMultipleTimes("KEY,E,P" & vbCr)
									GetSTS()

								ElseIf displayDataArray.Length > 1 Then

									' When a value is shown, only an on/off mismatch presses enter
									' once. If the setting already reads as requested, or the
									' values are anything else, nothing is sent. The = test
									' ignores case, so "On" in the file matches "on" on the
									' display.
									If (displayDataArray(1) = "off" AndAlso data1(1) = "on") OrElse
										   (displayDataArray(1) = "on" AndAlso data1(1) = "off") Then

										SendToScannerMultipleTimes("KEY,E,P" & vbCr)
										GetSTS()
										tries = 0
										Exit For

									End If

								End If

							End If

							tries = 0
							Exit For

						End If

						' tries counts presses for the current item only; both match paths reset
						' it to 0.
						tries += 1

						SendToScannerMultipleTimes("KEY,>,P" & vbCr)
						displayData = CleanASCII(GetScannerSelectedMenuItem(GetSTS()))
						displayDataArray = displayData.Split(":")

						If displayDataArray.Length > 2 Then
							displayDataArray(0) = String.Join(":", displayDataArray, 0, 2)
							displayDataArray(1) = String.Join(":", displayDataArray, 2, 1)
						End If

						displayDataArray(0) = displayDataArray(0).Replace("...", String.Empty).Trim

						If displayDataArray.Length > 1 Then
							displayDataArray(1) = displayDataArray(1).Trim
						End If

						' Without a quick-key item the search stops after 51 presses, and with one
						' it stops after 111. The For bound of 125 is never reached first.
						If (Not foundQuickKey AndAlso tries > 50) OrElse
						   (foundQuickKey AndAlso tries > 110) Then

							Message(fMain, "Something Went Wrong" & vbCr & vbCr & """" & data1(0) & """ didn't match" & vbCr & "Check menu items and spelling, then try again", False)

							ExitSubEarly = True
							Exit For

						End If

					Next

				End If

				If ExitSubEarly Then
					Exit For
				End If

			End If

		Next

		SendToScannerMultipleTimesEnd()

	End Sub

	''' <summary>
	''' Reads the display on the LCD-command models and mirrors it to VirtualScanner1. Four models
	''' return the whole LCD reply. The model that uses LCD LINE1 returns at most 16 characters
	''' after "LINE1 [". Any other radio type gets an empty string.
	''' </summary>
	Private Function GetLCD() As String

		Dim lcd As String = String.Empty

		Select Case _RadioType
			Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
				lcd = SendToScannerMultipleTimes("LCD" & vbCr)
			Case RadioType.BC780XLT
				Dim temp As String = SendToScannerMultipleTimes("LCD LINE1" & vbCr)
				' With the CR put in front, offset 8 skips the CR and the seven characters of
				' "LINE1 [" to reach the row text.
				lcd = GetData(vbCr & temp, "LINE1 [", 8, 16)
		End Select

		VirtualScanner1.Display1.Data = lcd

		Return lcd

	End Function

	''' <summary>
	''' Sends STS and returns the reply with its "STS," prefix removed, passed through
	''' fMain.CommaParser and shown on VirtualScanner1. For example, "STS,abc" reaches CommaParser
	''' as "abc".
	''' </summary>
	Private Function GetSTS() As String

		Dim s As String = SendToScannerMultipleTimes("STS" & vbCr)
		If Not s.EndsWith(vbCr) Then
			s &= vbCr
		End If
		Dim displayData As String = fMain.CommaParser(GetData(s, "STS", 5))

		VirtualScanner1.Display1.Data = displayData

		Return displayData

	End Function

	''' <summary>
	''' Sets the volume from "Vol {n}" or "Vol {n%}". A plain number is sent unchanged as VOL,n. A
	''' percentage is scaled to the model's maximum, 30 for the first group and 16 for the second,
	''' and CInt rounds halves to even. So 20% of 30 sends VOL,6, 75% of 30 gives 22.5 and sends
	''' VOL,22, and 20% of 16 gives 3.2 and sends VOL,3. A percentage that isn't numeric counts as
	''' 0%.
	''' </summary>
	Private Sub ExecuteShortcutsVolume(InString As String)

		InString = ExtractData(InString)

		Dim percent As Integer

		If InString.EndsWith("%") Then

			Dim num As Integer = -1

			InString = InString.Replace("%", String.Empty).Trim
			If IsNumericStr(InString) Then
				percent = CInt(InString)
			End If

			Dim maxNum As Integer = 0

			Select Case _RadioType
				Case RadioType.BCT15, RadioType.BCT15X, RadioType.BCD536HP, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.SDS200, RadioType.SDS200E, RadioType.BCD260DN, RadioType.UBCD260DN, RadioType.UBCD536PT
					maxNum = 30
				Case RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC,
					RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.UBCD3600XLT, RadioType.USDS100,
					RadioType.BCD160DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD436PT, RadioType.UBC125XLT, RadioType.UBC126AT
					maxNum = 16
			End Select

			num = CInt(maxNum * (percent / 100))

			If num > -1 Then
				InString = num.ToString
			End If

		End If

		KEYtxPoll("VOL," & InString)

	End Sub

	''' <summary>
	''' Uses the same scaling as ExecuteShortcutsVolume, with maxima 20 and 16 and the SQL command.
	''' "Sq {25%}" sends SQL,5 on the first group and SQL,4 on the second, and "Sq {8}" sends SQL,8.
	''' </summary>
	Private Sub ExecuteShortcutsSquelch(InString As String)

		InString = ExtractData(InString)

		Dim percent As Integer

		If InString.EndsWith("%") Then

			Dim num As Integer = -1

			InString = InString.Replace("%", String.Empty).Trim
			If IsNumericStr(InString) Then
				percent = CInt(InString)
			End If

			Dim maxNum As Integer = 0

			Select Case _RadioType
				Case RadioType.BCT15, RadioType.BCT15X, RadioType.BCD536HP, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.SDS200, RadioType.SDS200E, RadioType.BCD260DN, RadioType.UBCD260DN, RadioType.UBCD536PT
					maxNum = 20
				Case RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC,
					RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.UBCD3600XLT, RadioType.USDS100,
					RadioType.BCD160DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD436PT, RadioType.UBC125XLT, RadioType.UBC126AT
					maxNum = 16
			End Select

			num = CInt(maxNum * (percent / 100))

			If num > -1 Then
				InString = num.ToString
			End If

		End If

		KEYtxPoll("SQL," & InString)

	End Sub

	'In:	Volume 5, Ctrl+1 G, Vol {5}
	'Out:	5

	'In:	Set something, Ctrl+1 G, Menu {Set Scan Selection, Manage Quick Keys Status, Favorites Quick Key, 01:Favorite 1=On, Menu Out}
	'Out:	Set Scan Selection, Manage Quick Keys Status, Favorites Quick Key, 01:Favorite 1=On, Menu Out

	Private Function ExtractData(InStr As String) As String

		' Returns the text between the first { and the first }. A missing brace gives an empty
		' string. A } before the { makes Substring throw, which is caught and also gives an empty
		' string. "Menu {}" gives an empty string, so the menu routines only reach the top menu.
		Try
			Dim startOf As Integer = InStr.IndexOf("{")
			Dim data As String = String.Empty
			If startOf > -1 Then
				Dim endOf As Integer = InStr.IndexOf("}")
				If endOf > -1 Then
					Return InStr.Substring(startOf + 1, endOf - startOf - 1)
				End If
			End If
		Catch ex As Exception
		End Try

		Return String.Empty

	End Function

#End Region

#Region "Register Global HotKeys"

	''' <summary>
	''' Invoke runs the work on the thread that owns fMain, the window whose handle the hotkeys are
	''' registered against; callers on other threads block until it finishes.
	''' </summary>
	Public Sub UnregisterGlobalHotKeys()
		If fMain.InvokeRequired Then
			fMain.Invoke(New MethodInvoker(AddressOf UnregisterGlobalHotKeyyHelper))
		Else
			UnregisterGlobalHotKeyyHelper()
		End If
	End Sub

	''' <summary>
	''' Releases each id recorded by the last registration. The list itself is left in place and is
	''' emptied by RegisterGlobalHotKeysHelper.
	''' </summary>
	Private Sub UnregisterGlobalHotKeyyHelper()
		For Each sArray As String() In RegisterHotKeysList
			UnregisterHotKey(fMain.Handle, CInt(sArray(0)))
		Next
	End Sub

	''' <summary>
	''' Does nothing while HotkeysEnabled is false. Entries marked global then have no registration,
	''' and ApplicatioHotKeys skips them as well, since it handles only non-global entries.
	''' </summary>
	Public Sub RegisterGlobalHotKeys()
		If Not HotkeysEnabled Then Exit Sub
		If fMain.InvokeRequired Then
			fMain.Invoke(New MethodInvoker(AddressOf RegisterGlobalHotKeysHelper))
		Else
			RegisterGlobalHotKeysHelper()
		End If
	End Sub

	''' <summary>
	''' Ids count up from 1 over the global entries in list order. An entry that
	''' RegisterGlobalHotKeysHelper1 skips still uses up its id, so the registered ids can have
	''' gaps. An exception stops the remaining registrations.
	''' </summary>
	Private Sub RegisterGlobalHotKeysHelper()

		RegisterHotKeysList.Clear()
		Dim ID As Integer

		Try
			For Each v As ShortcutsA In ShortcutsList
				If v.GlobalHotkey Then
					ID += 1
					RegisterGlobalHotKeysHelper1(v, ID)
				End If
			Next
		Catch ex As Exception
		End Try

	End Sub

	''' <summary>
	''' Registers one entry with Windows, skipping empty, invalid and duplicate hotkeys and any
	''' hotkey without a modifier. The bits are the Win32 MOD_ALT 1, MOD_CONTROL 2 and MOD_SHIFT 4,
	''' so Ctrl+Alt+1 gives 3. When registration fails, " in_use" is appended to the hotkey text; on
	''' success, the id and the action are recorded.
	''' </summary>
	Private Sub RegisterGlobalHotKeysHelper1(SCL As ShortcutsA, ID As Integer)

		If SCL.Hotkey.Trim = String.Empty OrElse
		   SCL.Hotkey.ToLower.Contains("invalid") OrElse
		   SCL.Hotkey.ToLower.Contains("duplicate") Then
			Exit Sub
		End If

		Dim keysArray() As String = SCL.Hotkey.Split("+")

		If keysArray.Length < 2 Then Exit Sub

		Dim ModifierKeys As Integer = 0

		For i As Integer = 0 To keysArray.Length - 2
			If keysArray(i).Contains("Ctrl") Then
				ModifierKeys = ModifierKeys Or &H2
			End If
			If keysArray(i).Contains("Alt") Then
				ModifierKeys = ModifierKeys Or &H1
			End If
			If keysArray(i).Contains("Shift") Then
				ModifierKeys = ModifierKeys Or &H4
			End If
		Next

		If ModifierKeys = 0 Then Exit Sub

		Dim key As String = keysArray(keysArray.Length - 1)

		Dim conv As New System.Windows.Forms.KeysConverter()
		' KeysConverter turns the key name, such as "F5" or "A", into its Keys value, which is the
		' virtual-key code that RegisterHotKey takes.
		Dim k As Integer = CInt(conv.ConvertFrom(key))

		If RegisterHotKey(fMain.Handle, ID, ModifierKeys, k) = 0 Then
			SCL.Hotkey = SCL.Hotkey & " in_use"
		Else
			RegisterHotKeysList.Add(New String() {ID.ToString, SCL.Action})
		End If

	End Sub

	''' <summary>
	''' Handles non-global hotkeys from a key event in the application. It acts only while Ctrl, Alt
	''' or Shift is held and the key is A-Z, a top-row digit or F1-F12. It then runs the first
	''' non-global, non-duplicate entry whose modifiers and key both match. An entry without a
	''' hotkey never matches, because the held modifier set is never 0 here. Exceptions are
	''' swallowed.
	''' </summary>
	Public Sub ApplicatioHotKeys(KeyData As Keys)

		Try

			Dim key As Keys = KeyData And Keys.KeyCode
			' Control.ModifierKeys reads the keys held now. Only Shift, Control and Alt are kept,
			' so the value compares directly with hotkeyModifer.
			Dim modifier As Keys = Control.ModifierKeys And (Keys.Shift Or Keys.Control Or Keys.Alt)

			If modifier > 0 Then

				If (key >= Keys.A AndAlso key <= Keys.Z) OrElse
				   (key >= Keys.D0 AndAlso key <= Keys.D9) OrElse
				   (key >= Keys.F1 AndAlso key <= Keys.F12) Then

					For Each v As ShortcutsA In ShortcutsList

						If Not v.GlobalHotkey Then

							If v.Hotkey.StartsWith("duplicate ") Then Continue For

							Dim a() As String = v.Hotkey.Split("+")
							Dim hotkeyModifer As Integer = 0
							Dim hotkey As String = String.Empty

							For i As Integer = 0 To a.Length - 2

								If a(i).ToLower.Contains("ctrl") Then
									' &H20000, &H40000 and &H10000 are the values of Keys.Control,
									' Keys.Alt and Keys.Shift, so Ctrl+Alt sums to &H60000.
									hotkeyModifer += &H20000
								End If

								If a(i).ToLower.Contains("alt") Then
									hotkeyModifer += &H40000
								End If

								If a(i).ToLower.Contains("shift") Then
									hotkeyModifer += &H10000
								End If

							Next

							hotkey = a(a.Length - 1)

							' Keys names the digit keys D0 to D9, so "1" becomes "D1" to equal
							' key.ToString. The comparison below ignores case.
							If IsNumericStr(hotkey) Then
								hotkey = "D" & hotkey
							End If

							If modifier = hotkeyModifer AndAlso
							   key.ToString = hotkey Then

								' Edit Shortcuts recreates the default file if it has been deleted
								' and then opens it with Process.Start. If opening fails, a
								' message shows the path.
								If v.Action.StartsWith("Edit Shortcuts") Then
									CreateShortcutFile()
									Try
										Process.Start(ProgramDataFilesPath & "Shortcuts.txt")
									Catch ex As Exception
										Message(fMain, "Unable To Find The File" & vbCr & vbCr & ProgramDataFilesPath & "Shortcuts.txt", False)
									End Try
								Else
									ExecuteShortcuts(v.Action)
								End If

								' Only the first matching entry runs.
								Exit For

							End If

						End If

					Next

				End If

			End If

		Catch ex As Exception
		End Try

	End Sub

#End Region

#Region "Scanner access"

	''' <summary>
	''' Returns nonzero on success and 0 on failure; RegisterGlobalHotKeysHelper1 tests for 0.
	''' </summary>
	<Runtime.InteropServices.DllImport("user32.dll")>
	Private Function RegisterHotKey(hWnd As IntPtr, id As Integer, fsModifiers As Integer, vk As Integer) As Integer
	End Function

	<Runtime.InteropServices.DllImport("user32.dll")>
	Private Function UnregisterHotKey(hWnd As IntPtr, id As Integer) As Integer
	End Function

	''' <summary>
	''' Holds the poll while a shortcut sends its own commands.
	''' </summary>
	Private Sub SendToScannerMultipleTimesStart()
		fMain.TimerPoll.Stop()
	End Sub

	''' <summary>
	''' Sends one command of a shortcut and returns the scanner's reply.
	''' </summary>
	Private Function SendToScannerMultipleTimes(Command As String) As String
		Return fMain.TxrxSerialPortDLULModes(Command)
	End Function

	''' <summary>
	''' Goes back to polling once a shortcut has sent all its commands.
	''' </summary>
	Private Sub SendToScannerMultipleTimesEnd()
		fMain.TimerPollStart()
	End Sub

	''' <summary>
	''' The text after Label in Data, where Label starts Data or a line of it: the text starts Offset
	''' characters after the CR before Label and runs for Length characters or to the end of the line.
	''' </summary>
	Private Function GetData(Data As String, Label As String, Offset As Integer, Optional Length As Integer = -1) As String
		If Data Is Nothing Then Return String.Empty
		Dim Start As Integer = -1
		' When Data starts with Label, Start stays -1, as if a CR stood just before it, so the
		' same Offset works in both cases. For example, "STS,abc" with offset 5 starts at index 4
		' and returns "abc".
		If Not Data.StartsWith(Label) Then
			Start = Data.IndexOf(vbCr & Label)
			If Start = -1 Then Return String.Empty
		End If
		Start += Offset
		' An Offset that reaches past the end returns an empty string and never gets to Substring.
		If Start >= Data.Length Then Return String.Empty
		Dim EndOfLine As Integer = Data.IndexOf(vbCr, Start)
		If EndOfLine = -1 Then EndOfLine = Data.Length
		' Length can only shorten the text, and the line end still bounds it.
		If Length >= 0 Then EndOfLine = Math.Min(EndOfLine, Start + Length)
		Return Data.Substring(Start, EndOfLine - Start)
	End Function

	''' <summary>
	''' The menu item the scanner shows as selected, the display row whose attribute field is
	''' reverse video ("*"): from "LCD [row][attr]..." or from "form,row,attr,..." as CommaParser
	''' leaves it. A one-row LCD text is the item itself. LCD items lose their "~" cursor and "n:"
	''' number, so they read as the menu names in Shortcuts.txt.
	''' </summary>
	Private Function GetScannerSelectedMenuItem(Display As String) As String
		If String.IsNullOrEmpty(Display) Then Return String.Empty
		Dim Rows As New List(Of String)
		Dim Lcd As Boolean = Display.Contains("[")
		If Lcd Then
			' Each [..] group is one field, and the fields alternate between row text and
			' attribute, so the loop below reads them in pairs.
			For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Display, "\[([^\]]*)\]")
				Rows.Add(m.Groups(1).Value)
			Next
		Else
			' The first comma field is skipped, and the rest alternate between row and attribute.
			' Text with no comma yields no rows and is kept whole as an LCD-style item.
			Rows.AddRange(Display.Split(","c).Skip(1))
			Lcd = Not Display.Contains(",")
		End If
		Dim Item As String = String.Empty
		If Rows.Count = 1 Then Item = Rows(0)
		If Rows.Count = 0 Then Item = Display
		' When several rows carry "*", the last one wins. With an odd count, the final unpaired
		' field is ignored. With two or more fields and no "*", the result is empty.
		For i As Integer = 0 To Rows.Count - 2 Step 2
			If Rows(i + 1).Contains("*") Then Item = Rows(i)
		Next
		Item = Item.Trim
		' Only LCD text loses a leading "~" and "n:", so "~1:SYSTEM DATA" becomes "SYSTEM DATA".
		' An STS item such as "01:Favorite 1" keeps its number for the comparison in
		' ExecuteShortcutsMenuDMA.
		If Lcd Then Item = Text.RegularExpressions.Regex.Replace(Item, "^~?\d+:", String.Empty).Trim
		Return Item
	End Function

	''' <summary>
	''' Text with every character outside printable ASCII removed.
	''' </summary>
	Private Function CleanASCII(Text As String) As String
		Return New String(Text.Where(Function(c) AscW(c) >= 32 AndAlso AscW(c) <= 126).ToArray)
	End Function

#End Region

End Module
