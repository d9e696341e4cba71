' Runs the find, replace, select-all and delete-all actions of the find/replace window over four
' kinds of data: the DMA database tree, the favorites tree, the class-1 database grids and the
' four log grids. GetFrom sets From from the page the main window shows. SetType then uses From
' and the chosen parameter to set TypeEditControl and fill the value lists, so it must run after
' GetFrom and before any matching. Each action routine lists the nodes or rows in scope in display
' order, collects the hits through Match1 or Match2, and acts on them by GridOperation.
' ToolTipShow puts the current value of the edited field in a balloon. Option Compare Text makes
' =, <> and Like on strings, and Select Case on strings, ignore case in this file.
Option Compare Text

Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tests one class-1 table cell against the stored find value. The TypeEditControl set by
    ''' SetType picks the test. A TypeEditControl outside 1 to 3 matches nothing.
    ''' </summary>
    Private Function GetMatchFrom_DataA(ByVal InStr As String, ByVal Parameter As String, ByVal FindValue As String) As Boolean
        ' String.Contains is a .NET method, so Option Compare Text does not apply and the test is
        ' case-sensitive. Only the cell text is reformatted; the find value is compared as
        ' entered.
        If Parameter.Contains("Freq") Then InStr = General.FormatFreq_A(InStr)
        Select Case TypeEditControl
            Case 1 'Text
                If Match1(InStr, FindValue) Then Return True
            Case 2 'Combo
                If Match2(InStr, FindValue) Then Return True
            Case 3 'Checkbox
                ' For a check parameter the find value has already gone through Stored, so the
                ' cell is turned into a bool string before the equality test.
                If Match2(General.ToBoolString(InStr), FindValue) Then Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Tests one log-grid cell. A Tone value is always compared with Match2, whatever
    ''' TypeEditControl is, so the match-all box also applies to Tone.
    ''' </summary>
    Private Function GetMatchFrom_LoggingRecording(ByVal InStr As String, ByVal Parameter As String, ByVal FindValue As String) As Boolean
        Dim Param As String = Parameter

        Select Case Param
            Case "Tone"
                ' Shortens the long tone names in the find value to their letter codes. For
                ' example "CTCSS 100.0" becomes "C 100.0" and "Color Code 3" becomes "CC 3".
                ' Replace is case-sensitive, so "ctcss" is not shortened.
                FindValue = FindValue.Replace("CTCSS", "C").Replace("DCS", "D").Replace("NAC", "N").Replace("Color Code", "CC").Replace("RAN", "R").Replace("Area", "A")
                ' One pass of Replace takes out only non-overlapping pairs. Three spaces become
                ' two, so a cell with long runs of spaces can still differ from the find value.
                InStr = InStr.Replace("  ", " ")
                If Match2(InStr, FindValue) Then Return True
            Case Else
                Select Case TypeEditControl
                    Case 1 'Text
                        If Match1(InStr, FindValue) Then Return True
                    Case 2 'Combo
                        If Match2(InStr, FindValue) Then Return True
                    Case 3 'Checkbox
                        If Match2(General.ToBoolString(InStr), FindValue) Then Return True
                End Select
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Text-mode test. With CheckBox5 hidden or unchecked, the whole cell must fit FindValue as a
    ''' Like pattern, so *, ?, # and [..] act as wildcards: "Fire*" matches "Fire Dispatch". With
    ''' CheckBox5 shown and checked, FindValue only has to occur somewhere in the cell. CheckBox1
    ''' decides whether case counts.
    ''' </summary>
    Private Function Match1(ByVal InStr As String, ByVal FindValue As String) As Boolean
        If Not CheckBox5.Visible OrElse Not CheckBox5.Checked Then
            'MatchCase
            If Not CheckBox1.Visible OrElse Not CheckBox1.Checked Then
                ' Under Option Compare Text the Like operator already ignores case. An empty
                ' pattern matches only an empty cell.
                If InStr.ToUpper Like FindValue.ToUpper Then Return True
            Else 'new check for case sensitive
                ' Case-sensitive pattern matching goes through CaseSensitive.Like1 rather than the
                ' Like operator, which ignores case in this file.
                If CaseSensitive.Like1(InStr, FindValue) Then Return True
            End If
        Else
            'MatchCase
            If Not CheckBox1.Visible OrElse Not CheckBox1.Checked Then
                ' IndexOf with an empty find value returns 0, so an empty search text matches
                ' every cell in substring mode.
                If InStr.ToUpper.IndexOf(FindValue.ToUpper) > -1 Then Return True
            Else
                If InStr.IndexOf(FindValue) > -1 Then Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' List and check test. CheckBox2 makes every value match. Replace_Data_B relies on this to
    ''' test only the record kind. Under Option Compare Text, "fm" equals "FM".
    ''' </summary>
    Private Function Match2(ByVal InStr As String, ByVal FindValue As String) As Boolean
        If CheckBox2.Checked OrElse InStr = FindValue Then Return True
        Return False
    End Function

    Private Sub ToolTipShow(ByVal TitleText As String)
        ' Any balloon already open is destroyed first. From values that have no case below (0, 8,
        ' 9) leave no balloon at all.
        If Not Main.ToolTip1 Is Nothing Then Main.ToolTip1.Destroy()
        Select Case From
            Case 1 'Logging / Rec
                Dim t As DynamicDatabase_B = Main.DynDB_B
                ' t is read before this test, but it is only used after it. Without the DMA
                ' editor, Exit Select leaves without showing anything.
                If Main.DynDB_B Is Nothing Then Exit Select
                ' The balloon is tied to the DMA editor control that holds the field. For
                ' channel-level records the control is the DataGridView101 row from
                ' FindReplaceModifyRow. In that case the last argument names the row's column; for
                ' plain controls it is empty.
                Select Case ComboBox3.Text
                    Case "System Name", "Group Name", "Site Name"
                        ToolTip.Show(t.TextBox101, t.TextBox101.Text, TitleText, "")
                    Case "Quick Key"
                        ' TypeData 2 and 5 are the record kinds eSearchFindReplaceType calls
                        ' ConventionalGroups and Fleetmap. They keep their quick key in
                        ' ComboBox102_B.
                        If TypeData = 2 OrElse TypeData = 5 Then
                            ToolTip.Show(t.ComboBox102_B, t.ComboBox102_B.Text, TitleText, "")
                        Else
                            ToolTip.Show(t.ComboBox102_A, t.ComboBox102_A.Text, TitleText, "")
                        End If
                    Case "Startup Key"
                        ToolTip.Show(t.ComboBox103, t.ComboBox103.Text, TitleText, "")
                    Case "Number Tag"
                        ' For TypeData 3 and 6 (ConventionalChannels, TRIN) the number tag lives
                        ' in the channel grid row, not in ComboBox151.
                        If TypeData = 3 OrElse TypeData = 6 Then
                            ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "NumberTag"), TitleText, "NumberTag")
                        Else
                            ToolTip.Show(t.ComboBox151, t.ComboBox151.Text, TitleText, "")
                        End If
                    Case "ID Scan / Search"
                        ToolTip.Show(t.ComboBox115, t.ComboBox115.Text, TitleText, "")
                    Case "Modulation"
                        If TypeData = 3 Then
                            ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "Modulation"), TitleText, "Modulation")
                        Else
                            ToolTip.Show(t.ComboBox132, t.ComboBox132.Text, TitleText, "")
                        End If
                    Case "Attenuation"
                        If TypeData = 3 Then
                            ' The row value is turned into a bool and shown as "Checked" or
                            ' "Unchecked", the same wording the value lists use for check
                            ' parameters.
                            ToolTip.Show(t.DataGridView101, IIf(General.ToBool(t.FindReplaceModifyRow(TypeData, "Att")), "Checked", "Unchecked"), TitleText, "Att")
                        Else
                            ToolTip.Show(t.CheckBox133, IIf(General.ToBool(t.CheckBox133.Checked), "Checked", "Unchecked"), TitleText, "")
                        End If
                    Case "Lockout"
                        ' Lockout is held in the grid row for TypeData 3, 6 and 8, and in
                        ' CheckBox104 for the other kinds.
                        If TypeData = 3 OrElse TypeData = 6 OrElse TypeData = 8 Then
                            ToolTip.Show(t.DataGridView101, IIf(General.ToBool(t.FindReplaceModifyRow(TypeData, "Lockout")), "Checked", "Unchecked"), TitleText, "Lockout")
                        Else
                            ToolTip.Show(t.CheckBox104, IIf(General.ToBool(t.CheckBox104.Checked), "Checked", "Unchecked"), TitleText, "")
                        End If
                    Case "Hold Time"
                        ToolTip.Show(t.ComboBox105, t.ComboBox105.Text, TitleText, "")
                    Case "Delay"
                        ToolTip.Show(t.ComboBox106, t.ComboBox106.Text, TitleText, "")
                    Case "Data Skip"
                        ToolTip.Show(t.CheckBox107, IIf(General.ToBool(t.CheckBox107.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "Control Ch. Only"
                        ToolTip.Show(t.CheckBox134, IIf(General.ToBool(t.CheckBox134.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "GPS Enable"
                        ToolTip.Show(t.CheckBox111, IIf(General.ToBool(t.CheckBox111.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "Latitude"
                        ' Latitude has two alternative text boxes and the visible one is used.
                        ' When neither is visible, no balloon is shown.
                        If t.TextBox112.Visible Then
                            ToolTip.Show(t.TextBox112, t.TextBox112.Text, TitleText, "")
                        ElseIf t.TextBox112_3.Visible Then
                            ToolTip.Show(t.TextBox112_3, t.TextBox112_3.Text, TitleText, "")
                        End If
                    Case "Longitude"
                        If t.TextBox113.Visible Then
                            ToolTip.Show(t.TextBox113, t.TextBox113.Text, TitleText, "")
                        ElseIf t.TextBox113_3.Visible Then
                            ToolTip.Show(t.TextBox113_3, t.TextBox113_3.Text, TitleText, "")
                        End If
                    Case "Range"
                        ToolTip.Show(t.ComboBox114, t.ComboBox114.Text, TitleText, "")
                    Case "Record"
                        If TypeData = 3 OrElse TypeData = 6 Then
                            ToolTip.Show(t.DataGridView101, IIf(General.ToBool(t.FindReplaceModifyRow(TypeData, "Record")), "Checked", "Unchecked"), TitleText, "Record")
                        Else
                            ToolTip.Show(t.ComboBox108, t.ComboBox108.Text, TitleText, "")
                        End If
                    Case "AGC Analog"
                        ToolTip.Show(t.CheckBox157, IIf(General.ToBool(t.CheckBox157.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "AGC Digital"
                        ToolTip.Show(t.CheckBox158, IIf(General.ToBool(t.CheckBox158.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "P25 Mode"
                        ToolTip.Show(t.ComboBox109, t.ComboBox109.Text, TitleText, "")
                    Case "P25 Level"
                        ToolTip.Show(t.ComboBox110, t.ComboBox110.Text, TitleText, "")
                    Case "P25 Waiting", "Digital Waiting"
                        ToolTip.Show(t.ComboBox155, t.ComboBox155.Text, TitleText, "")
                    Case "P25 NAC"
                        If TypeData = 3 Then
                            ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "P25NAC"), TitleText, "P25NAC")
                        Else
                            ToolTip.Show(t.ComboBox156, t.ComboBox156.Text, TitleText, "")
                        End If
                    ' This label and "P25 NAC" use the same column and control.
                    Case "P25 NAC / Color Code / RAN / Area"
                        If TypeData = 3 Then
                            ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "P25NAC"), TitleText, "P25NAC")
                        Else
                            ToolTip.Show(t.ComboBox156, t.ComboBox156.Text, TitleText, "")
                        End If
                    Case "Emerg. Alert"
                        ToolTip.Show(t.ComboBox119, t.ComboBox119.Text, TitleText, "")
                    Case "Emerg. Alert Level"
                        ToolTip.Show(t.ComboBox120, t.ComboBox120.Text, TitleText, "")
                    Case "Emerg. Color"
                        ToolTip.Show(t.ComboBox159, t.ComboBox159.Text, TitleText, "")
                    Case "Emerg. Light"
                        ToolTip.Show(t.ComboBox152, t.ComboBox152.Text, TitleText, "")
                    Case "I-Call"
                        ToolTip.Show(t.ComboBox118, t.ComboBox118.Text, TitleText, "")
                    Case "EDACS ID Format"
                        ToolTip.Show(t.ComboBox131, t.ComboBox131.Text, TitleText, "")
                    Case "Motorola ID Format", "ID Format"
                        ToolTip.Show(t.ComboBox153, t.ComboBox153.Text, TitleText, "")
                    Case "Status Bit"
                        ToolTip.Show(t.CheckBox116, IIf(General.ToBool(t.CheckBox116.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "End Code"
                        ToolTip.Show(t.ComboBox117, t.ComboBox117.Text, TitleText, "")
                    Case "Digital End Code"
                        ToolTip.Show(t.CheckBox150, IIf(General.ToBool(t.CheckBox150.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "Priority ID Scan"
                        ToolTip.Show(t.CheckBox154, IIf(General.ToBool(t.CheckBox154.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "State"
                        ToolTip.Show(t.ComboBox135, t.ComboBox135.Text, TitleText, "")
                    Case "Private / Protect"
                        ToolTip.Show(t.CheckBox160, IIf(General.ToBool(t.CheckBox160.Checked), "Checked", "Unchecked"), TitleText, "")
                    Case "Channel Name"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "ChannelName"), TitleText, "ChannelName")
                    Case "Frequency"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "Frequency"), TitleText, "Frequency")
                    Case "Audio Type"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "AudioType"), TitleText, "AudioType")
                    Case "Tone"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "Tone"), TitleText, "Tone")
                    Case "Tone L/O"
                        ToolTip.Show(t.DataGridView101, IIf(General.ToBool(t.FindReplaceModifyRow(TypeData, "ToneLO")), "Checked", "Unchecked"), TitleText, "ToneLO")
                    Case "Priority"
                        ToolTip.Show(t.DataGridView101, IIf(General.ToBool(t.FindReplaceModifyRow(TypeData, "Pri")), "Checked", "Unchecked"), TitleText, "Pri")
                    Case "Alert Tone"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "AlertTone"), TitleText, "AlertTone")
                    Case "Alert Level"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "AlertLevel"), TitleText, "AlertLevel")
                    Case "Alert Light"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "AlertLight"), TitleText, "AlertLight")
                    Case "Alert Color"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "AlertColor"), TitleText, "AlertColor")
                    Case "Volume Offset"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "VolOffset"), TitleText, "VolOffset")
                    Case "LCN"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "LCN"), TitleText, "LCN")
                    Case "TGID Name"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "TGIDName"), TitleText, "TGIDName")
                    Case "TGID"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "TGID"), TitleText, "TGID")
                    Case "Color Code"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "ColorCode"), TitleText, "ColorCode")
                    Case "TDMA Slot"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "TDMASlot"), TitleText, "TDMASlot")
                    ' RAN / Area has no column of its own and is shown from the ColorCode column.
                    Case "RAN / Area"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "ColorCode"), TitleText, "ColorCode")
                End Select
            Case 2 'Data A Motorola
                Dim t As DynamicDatabase_A = Main.DynDB_A
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
                ' The column index comes from DataGrid11's table style and is then used on
                ' whichever bank grid is in front. This only works if all eleven banks list their
                ' columns in the same order.
                Dim t4Index As Integer = t.DataGrid11.TableStyles(0).GridColumnStyles.IndexOf(t.DataGrid11.TableStyles(0).GridColumnStyles(tParameter))
                ' Finds the bank grid on the selected tab by name. & binds looser than +, so
                ' SelectedIndex 0 gives "TabPage01" and "DataGrid11", and SelectedIndex 4 gives
                ' "TabPage05" and "DataGrid15".
                Dim tDataGrid As DataGrid = CType(CType(t.TabControl5.Controls("TabPage0" & t.TabControl5.SelectedIndex + 1), TabPage).Controls("DataGrid" & t.TabControl5.SelectedIndex + 11), MyDataGrid_A)
                ' The column kind is recognised by the runtime type name of its column style. A
                ' bool column is shown as Checked or Unchecked.
                If t.DataGrid11.TableStyles(0).GridColumnStyles(tParameter).GetType.Name = "DataGridBoolColumn" Then
                    ToolTip.Show(tDataGrid, If(CBool(tDataGrid(tDataGrid.CurrentRowIndex, t4Index)), "Checked", "Unchecked"), TitleText, tParameter)
                Else
                    ToolTip.Show(tDataGrid, tDataGrid(tDataGrid.CurrentRowIndex, t4Index), TitleText, tParameter)
                End If
            Case 3 'Data A
                Dim t As DynamicDatabase_A = Main.DynDB_A
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
                ' The search table has a single grid, so the column index and the grid both come
                ' from DataGrid3.
                Dim t4Index As Integer = t.DataGrid3.TableStyles(0).GridColumnStyles.IndexOf(t.DataGrid3.TableStyles(0).GridColumnStyles(tParameter))
                Dim tDataGrid As DataGrid = t.DataGrid3
                If t.DataGrid3.TableStyles(0).GridColumnStyles(tParameter).GetType.Name = "DataGridBoolColumn" Then
                    ToolTip.Show(tDataGrid, If(CBool(tDataGrid(tDataGrid.CurrentRowIndex, t4Index)), "Checked", "Unchecked"), TitleText, tParameter)
                Else
                    ToolTip.Show(tDataGrid, tDataGrid(tDataGrid.CurrentRowIndex, t4Index), TitleText, tParameter)
                End If
            Case 4 'Data A'
                Dim t As DynamicDatabase_A = Main.DynDB_A
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
                Dim t4Index As Integer = t.DataGrid31.TableStyles(0).GridColumnStyles.IndexOf(t.DataGrid31.TableStyles(0).GridColumnStyles(tParameter))
                Dim tSubs As String
                ' The eleventh tab does not follow the number pattern. SelectedIndex 0 gives
                ' "TabPage30" with "DataGrid31", while SelectedIndex 10 gives "TabPage4A" with
                ' "DataGrid41".
                If t.TabControl3.SelectedIndex = 10 Then
                    tSubs = "4A"
                Else
                    ' The integer sum is turned into text when it is assigned to tSubs.
                    tSubs = t.TabControl3.SelectedIndex + 30
                End If
                Dim tDataGrid As DataGrid = CType(CType(t.TabControl3.Controls("TabPage" & tSubs), TabPage).Controls("DataGrid" & t.TabControl3.SelectedIndex + 31), MyDataGrid_A)
                If t.DataGrid31.TableStyles(0).GridColumnStyles(tParameter).GetType.Name = "DataGridBoolColumn" Then
                    ToolTip.Show(tDataGrid, If(CBool(tDataGrid(tDataGrid.CurrentRowIndex, t4Index)), "Checked", "Unchecked"), TitleText, tParameter)
                Else
                    ToolTip.Show(tDataGrid, tDataGrid(tDataGrid.CurrentRowIndex, t4Index), TitleText, tParameter)
                End If
            Case 5 'ReadWrite scanner
                Dim t As FrmMain = Main.fMain
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
                ' The value comes from the current row of the grid, in the column named by the
                ' list item's HiddenData.
                ToolTip.Show(t.DataGridView6, t.DataGridView6.CurrentRow.Cells(tParameter).Value, TitleText, tParameter)
            Case 6 'Original Scan Selection List
                Dim t As FrmMain = Main.fMain
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
                Select Case tParameter
                    ' "Non-Existing" is not a column, so its own name is shown in place of a cell
                    ' value.
                    Case "Non-Existing"
                        ToolTip.Show(t.DataGridView9, "Non-Existing", TitleText, tParameter)
                    Case Else
                        ' Check cells are recognised by the cell's runtime type name and shown as
                        ' Checked or Unchecked.
                        If t.DataGridView9.CurrentRow.Cells(tParameter).GetType.Name = "DataGridViewCheckBoxCell" Then
                            ToolTip.Show(t.DataGridView9, If(CBool(t.DataGridView9.CurrentRow.Cells(tParameter).Value), "Checked", "Unchecked"), TitleText, tParameter)
                        Else
                            ToolTip.Show(t.DataGridView9, t.DataGridView9.CurrentRow.Cells(tParameter).Value, TitleText, tParameter)
                        End If
                End Select
            Case 7 'New Scan Selection List
                Dim t As FrmMain = Main.fMain
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
                ToolTip.Show(t.DataGridView16, t.DataGridView16.CurrentRow.Cells(tParameter).Value, TitleText, tParameter)
        End Select
    End Sub

    ''' <summary>
    ''' What a search run does with the entries it finds.
    ''' </summary>
    Public Enum GridOperation As Integer
        FindNext = 0
        FindPrevious = 1
        ''' <summary>
        ''' FindNext and FindPrevious move from the current selection and do not wrap around. The
        ''' tree routine has no SelectAll case, so only the grid routines act on it.
        ''' </summary>
        SelectAll = 2
        ReplaceAll = 3
        DeleteAll = 4
    End Enum

    ''' <summary>
    ''' The record kinds of the BCD396T / BR330T layout, numbered as TypeData.
    ''' </summary>
    Private Enum eSearchFindReplaceType As Integer
        Status = 1
        ConventionalGroups = 2
        ConventionalChannels = 3
        GeneralSettings = 4
        Fleetmap = 5
        TRIN = 6
        TriConGroups = 7
        TrunkFQ = 8
    End Enum

    ''' <summary>
    ''' The balloon that shows a found or replaced value; it is the one Load creates.
    ''' </summary>
    Private ReadOnly Property ToolTip As CBalloonToolTip
        Get
            ' The instance is created on first use and kept in Main.ToolTip1. After Destroy in
            ' ToolTipShow the same instance is returned again, since a new one is made only when
            ' the field is Nothing.
            If Main.ToolTip1 Is Nothing Then Main.ToolTip1 = New CBalloonToolTip
            Return Main.ToolTip1
        End Get
    End Property

    ''' <summary>
    ''' Picks From from the page shown in the main window: the database page (the DMA tree, or the
    ''' class-1 channel, search or trunk tab) or the page holding one of the four log grids; the
    ''' favorites editor opens it over its own window.
    ''' </summary>
    Private Sub GetFrom()
        ' From starts at 0 ("no source") so that a page without any known grid leaves nothing to
        ' search. When the favorites editor owns this window, From is 9 whatever page is shown.
        From = 0
        If DynDB_C IsNot Nothing AndAlso Owner Is DynDB_C Then From = 9 : Exit Sub
        Dim Page As TabPage = fMain.TabControl1.SelectedTab
        If Page Is Nothing Then Exit Sub
        If Page Is fMain.TabPage11 Then
            ' When both editors exist, the DMA editor is chosen over the class-1 editor.
            If DynDB_B IsNot Nothing Then
                From = 1
            ElseIf DynDB_A IsNot Nothing Then
                With DynDB_A
                    ' In the class-1 editor the selected tab decides the table: 3 for TabPage23, 4
                    ' for TabPage24, and the channel banks (2) for any other tab.
                    If .TabControl2.SelectedTab Is .TabPage23 Then
                        From = 3
                    ElseIf .TabControl2.SelectedTab Is .TabPage24 Then
                        From = 4
                    Else
                        From = 2
                    End If
                End With
            End If
            Exit Sub
        End If
        ' The grid's position in this array gives From 5 to 8. Control.Contains finds a grid
        ' anywhere inside the page. The loop does not stop at a hit, so if a page held two of
        ' these grids, the later one would win.
        Dim Grids() As DataGridView = {fMain.DataGridView6, fMain.DataGridView9, fMain.DataGridView16, fMain.DataGridView17}
        For i As Integer = 0 To Grids.Length - 1
            If Grids(i) IsNot Nothing AndAlso Page.Contains(Grids(i)) Then From = i + 5
        Next
    End Sub

    ''' <summary>
    ''' The choices offered for a parameter entered from a list; Nothing for free text.
    ''' </summary>
    Private Function ParameterChoices(Parameter As String) As String()
        ' Numbers builds a first entry followed by numbered ones: Numbers("Off", "Alert ", 9)
        ' gives "Off", "Alert 1" … "Alert 9", ten items in all.
        Dim Numbers = Function(First As String, Prefix As String, Last As Integer) (New String() {First}).Concat(Enumerable.Range(1, Last).Select(Function(i) Prefix & i)).ToArray
        Select Case Parameter
            ' "None" followed by "0" to "99" gives 101 choices. Number Tag below gives "None" and
            ' "0" to "999", 1001 choices.
            Case "Quick Key", "Startup Key" : Return (New String() {"None"}).Concat(Enumerable.Range(0, 100).Select(Function(i) i.ToString)).ToArray
            Case "Number Tag" : Return (New String() {"None"}).Concat(Enumerable.Range(0, 1000).Select(Function(i) i.ToString)).ToArray
            Case "Hold Time", "Delay" : Return New String() {"0 Sec.", "1 Sec.", "2 Sec.", "3 Sec.", "4 Sec.", "5 Sec.", "10 Sec.", "30 Sec.", "-5 Sec.", "-10 Sec."}
            Case "Range" : Return New String() {".5 Mile", "1 Mile", "3 Miles", "5 Miles", "10 Miles", "20 Miles", "30 Miles", "50 Miles"}
            Case "P25 Mode" : Return New String() {"Auto", "Manual", "Default"}
            ' Enumerable.Range(0, 15) yields 0 to 14, so fifteen levels. The alert levels below
            ' give "Auto" plus "Level 1" to "Level 15".
            Case "P25 Level" : Return Enumerable.Range(0, 15).Select(Function(i) i.ToString).ToArray
            Case "ID Scan / Search" : Return New String() {"ID Scan", "ID Search"}
            Case "Emerg. Alert", "Alert Tone" : Return Numbers("Off", "Alert ", 9)
            Case "Emerg. Alert Level", "Alert Level" : Return Numbers("Auto", "Level ", 15)
            Case "I-Call" : Return New String() {"Off", "On", "Only"}
            Case "EDACS ID Format" : Return New String() {"Decimal", "AFS"}
            Case "End Code" : Return New String() {"Ignore", "Analog", "Analog & Digital"}
            Case "Modulation" : Return New String() {"Auto", "AM", "FM", "NFM", "WFM", "FMB"}
            Case "Audio Type" : Return New String() {"All", "Analog Only", "Digital Only"}
            Case "Alert Color", "Emerg. Color" : Return New String() {"Off", "Blue", "Red", "Magenta", "Green", "Cyan", "Yellow", "White"}
            Case "Alert Light", "Emerg. Light" : Return New String() {"On", "Slow Blink", "Fast Blink"}
            Case "Volume Offset" : Return New String() {"-3", "-2", "-1", "0", "1", "2", "3"}
            Case "TDMA Slot" : Return New String() {"Any", "1", "2"}
            Case "Record"
                ' A system's record setting is a choice; a channel's is on or off.
                If From = 1 AndAlso (TypeData = 1 OrElse TypeData = 4) Then Return New String() {"Off", "Marked Channels", "All Channels"}
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Parameters that are on or off. Enumerable.Contains compares with the default string
    ''' comparer, so here the name must match with exact case, unlike the Select Case tests.
    ''' </summary>
    Private Shared ReadOnly CheckParameters() As String = {"Lockout", "Data Skip", "GPS Enable", "Tone L/O", "Attenuation", "Attenuate", "Priority", "Status Bit",
        "Control Ch. Only", "Digital End Code", "Priority ID Scan", "AGC Analog", "AGC Digital", "Private / Protect", "Record", "Beep", "Trunk", "Pri"}

    ''' <summary>
    ''' Decides how the chosen parameter is entered: TypeEditControl 1 as text, 2 from a list (its
    ''' list number in TypeComboBox), 3 as checked / unchecked; and fills the two lists.
    ''' </summary>
    Private Sub SetType()
        Dim Parameter As String = ComboBox3.Text
        Dim Choices() As String = ParameterChoices(Parameter)
        Dim IsCheck As Boolean = CheckParameters.Contains(Parameter)
        ' For From 2 and up the name lists are overruled and Choices is always dropped, so these
        ' sources are only ever text or check. From 9 finds no table and no log grid, so favorites
        ' always end up as text.
        If From >= 2 Then
            ' The class-1 tables and the log grids say through their column type.
            Dim Column As String = ColumnName()
            Dim Table As DataTable = Nothing
            Select Case From
                Case 2 : Table = GDVChannels_A.Table
                Case 3 : Table = GDVSearch_A.Table
                Case 4 : Table = GDVTrunkListBank_A.Table
            End Select
            ' A class-1 column decides by its DataType. If the table lacks the column, the
            ' name-based test from CheckParameters stands for From 2 to 4.
            If Table IsNot Nothing AndAlso Table.Columns.Contains(Column) Then
                IsCheck = Table.Columns(Column).DataType Is GetType(Boolean)
            ElseIf From >= 5 Then
                Dim Grid As DataGridView = LogGrid()
                IsCheck = Grid IsNot Nothing AndAlso Grid.Columns.Contains(Column) AndAlso TypeOf Grid.Columns(Column) Is DataGridViewCheckBoxColumn
            End If
            Choices = Nothing
        End If
        ' A parameter with its own list stays a list even if it is also in CheckParameters. A
        ' check parameter gets the fixed two-item list.
        If IsCheck AndAlso Choices Is Nothing Then
            TypeEditControl = 3
            Choices = New String() {"Checked", "Unchecked"}
        ElseIf Choices IsNot Nothing Then
            TypeEditControl = 2
        Else
            TypeEditControl = 1
        End If
        ' Each list is identified by the hash of its items joined with commas, and text mode uses
        ' 0. String.GetHashCode is not guaranteed the same between runs, so the number only tells
        ' lists apart while the program runs.
        TypeComboBox = If(Choices Is Nothing, 0, String.Join(",", Choices).GetHashCode)
        ' Both lists are cleared before the refill, so a text parameter leaves them empty.
        ComboBox4.Items.Clear()
        ComboBox5.Items.Clear()
        If Choices IsNot Nothing Then
            ComboBox4.Items.AddRange(Choices)
            ComboBox5.Items.AddRange(Choices)
        End If
    End Sub

    ''' <summary>
    ''' Shows the text boxes or the lists for the entry kind, and the text-only options.
    ''' </summary>
    Private Sub SetVisibles()
        ' Pattern help (Label7) is shown only in whole-value mode. Replace Partial (CheckBox6) can
        ' be used only in substring mode.
        Dim IsText As Boolean = TypeEditControl = 1
        TextBoxFR1.Visible = IsText
        TextBoxFR2.Visible = IsText
        ComboBox4.Visible = Not IsText
        ComboBox5.Visible = Not IsText
        CheckBox1.Visible = IsText
        CheckBox5.Visible = IsText
        CheckBox6.Visible = IsText
        Label7.Visible = IsText AndAlso Not CheckBox5.Checked
        CheckBox6.Enabled = IsText AndAlso CheckBox5.Checked
        ' With the match-all box checked the find value is ignored, so its list is locked.
        ComboBox4.Enabled = Not CheckBox2.Checked
    End Sub

    ''' <summary>
    ''' While one button runs, every other button and the choices are locked; Close stays usable.
    ''' </summary>
    Private Sub DisableEnableButtons(Running As Integer, Enable As Boolean)
        ' Running is the 1-based number of the button that is working. That button keeps its
        ' state, and every other one is set to Enable. A Running of 0 changes all seven.
        Dim Buttons() As Button = {Button1, Button2, Button3, Button4, Button5, Button6, Button7}
        For i As Integer = 0 To Buttons.Length - 1
            If i + 1 <> Running Then Buttons(i).Enabled = Enable
        Next
        ComboBox1.Enabled = Enable : ComboBox2.Enabled = Enable : ComboBox3.Enabled = Enable
        ' DoEvents lets the new enabled states paint before a long run starts.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The value searched for as the user entered it.
    ''' </summary>
    Private Function GetFindValue() As String
        ' In list and check modes the value is the combo text, for example "Checked". Stored turns
        ' that into the form used for matching.
        Return If(TypeEditControl = 1, TextBoxFR1.Text, ComboBox4.Text)
    End Function

    Private Function GetReplaceValue() As String
        Return If(TypeEditControl = 1, TextBoxFR2.Text, ComboBox5.Text)
    End Function

    ''' <summary>
    ''' A value as the matching and replacing code takes it: checked / unchecked become 1 / 0.
    ''' </summary>
    Private Function Stored(Value As String) As String
        ' Only the exact text "Checked" (any case, under Option Compare Text) gives "1".
        ' "Unchecked" or an empty entry gives "0".
        If TypeEditControl = 3 Then Return If(Value = "Checked", "1", "0")
        Return Value
    End Function

    ''' <summary>
    ''' The column of the chosen parameter (class-1 tables and log grids).
    ''' </summary>
    Private Function ColumnName() As String
        ' An item that is not a MyList, or no item at all, falls back to the combo's text as the
        ' column name.
        Dim Item As MyList = TryCast(ComboBox3.SelectedItem, MyList)
        Return If(Item Is Nothing, ComboBox3.Text, Item.HiddenData)
    End Function

    Private Function LogGrid() As DataGridView
        ' Maps From 5 to 8 onto the four log grids in the order GetFrom checks them. Any other
        ' From gives Nothing.
        Select Case From
            Case 5 : Return fMain.DataGridView6
            Case 6 : Return fMain.DataGridView9
            Case 7 : Return fMain.DataGridView16
            Case 8 : Return fMain.DataGridView17
        End Select
        Return Nothing
    End Function

#Region " DMA database tree "

    ''' <summary>
    ''' The records of the systems in scope (all, or the one chosen), in tree order, each with the
    ''' type of its system.
    ''' </summary>
    Private Function TreeNodesInScope() As List(Of KeyValuePair(Of TreeNode, String))
        ' Only three levels are collected: system, its children and their children. The list is in
        ' pre-order, the same order the tree shows, which Find Next and Find Previous rely on.
        Dim List As New List(Of KeyValuePair(Of TreeNode, String))
        For Each System As TreeNode In DynDB_B.TreeView101.Nodes
            ' ComboBox1 index 0 means every system. Any other index keeps only the system whose
            ' text equals SelecteSystemName.
            If ComboBox1.SelectedIndex > 0 AndAlso System.Text <> SelecteSystemName Then Continue For
            ' The system type is the third comma-separated field of the system node's Tag. It is
            ' handed down with every node under that system.
            Dim SystemType As String = System.Tag.ToString.Split(","c)(2)
            List.Add(New KeyValuePair(Of TreeNode, String)(System, SystemType))
            For Each Child As TreeNode In System.Nodes
                List.Add(New KeyValuePair(Of TreeNode, String)(Child, SystemType))
                For Each Leaf As TreeNode In Child.Nodes
                    List.Add(New KeyValuePair(Of TreeNode, String)(Leaf, SystemType))
                Next
            Next
        Next
        Return List
    End Function

    ''' <summary>
    ''' True when the record is of the chosen kind and its field matches, by the layout of the
    ''' scanner model.
    ''' </summary>
    Private Function MatchTreeRecord(Record As String, FindValue As String, SystemType As String) As Boolean
        Try
            ' The record layout depends on the scanner model, so each model family has its own
            ' field parser. The 396T/330T parser is also told whether the system type differs from
            ' "CNV".
            Select Case _RadioType
                Case RadioType.BCD396T, RadioType.BR330T
                    Return GetMatchFrom_396_330(Record, ComboBox3.Text, FindValue, SystemType <> "CNV", SystemType)
                Case RadioType.BCD996T, RadioType.BCT15
                    Return GetMatchFrom_996_15(Record, ComboBox3.Text, FindValue, SystemType)
                Case Else
                    Return GetMatchFrom_XT(Record, ComboBox3.Text, FindValue, SystemType)
            End Select
        Catch ex As IndexOutOfRangeException
            ' A record too short for the field does not match.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The favorites editor's records of the chosen type in scope, in tree order, each with its
    ''' record type.
    ''' </summary>
    Private Function FavoriteNodesInScope() As List(Of KeyValuePair(Of TreeNode, String))
        ' The record type of a favorites node is the first tab-separated field of its Tag.
        Return DynDB_C.FindReplaceNodes(ComboBox1.SelectedIndex).Select(Function(n) New KeyValuePair(Of TreeNode, String)(n, n.Tag.ToString.Split(vbTab(0))(0))).ToList
    End Function

    ''' <summary>True when a favorites record is of the chosen type and its field matches.</summary>
    Private Function MatchFavorite(Node As TreeNode, Type As String, FindValue As String) As Boolean
        ' Under Option Compare Text the type test ignores case. A field the record does not have
        ' comes back as Nothing and never matches. The test is always Match1, which fits SetType
        ' always choosing text for favorites.
        If Type <> ComboBox2.Text Then Return False
        Dim Value As String = DynDB_C.FindReplaceField(Node, ComboBox3.Text)
        Return Value IsNot Nothing AndAlso Match1(Value, FindValue)
    End Function

    ''' <summary>
    ''' Puts the replace value in the chosen field of a favorites record; with Replace Partial only
    ''' in place of the first text found in it.
    ''' </summary>
    Private Sub ReplaceFavorite(Node As TreeNode)
        Dim Value As String = GetReplaceValue()
        ' Replace Partial counts only when its box is visible, enabled and checked, which is
        ' substring mode. Otherwise the whole field is overwritten.
        If CheckBox6.Visible AndAlso CheckBox6.Enabled AndAlso CheckBox6.Checked Then
            Value = DynDB_C.FindReplaceField(Node, ComboBox3.Text)
            ' Finds the first occurrence, ignoring case unless Match Case is checked. For example,
            ' field "North Fire", find "fire", replace "EMS": index 6, four characters removed,
            ' result "North EMS".
            Dim Index As Integer = If(CheckBox1.Checked, Value.IndexOf(GetFindValue()), Value.ToUpper.IndexOf(GetFindValue().ToUpper))
            ' When the find text no longer occurs, the record is left as it is.
            If Index = -1 Then Exit Sub
            Value = Value.Remove(Index, GetFindValue().Length).Insert(Index, GetReplaceValue())
        End If
        DynDB_C.FindReplaceField(Node, ComboBox3.Text, Value)
    End Sub

    ''' <summary>The tree searched: the favorites editor's or the DMA editor's.</summary>
    Private Function SearchTree() As MyTreeView_B
        If From = 9 Then Return If(DynDB_C Is Nothing, Nothing, DynDB_C.TreeView101)
        Return If(DynDB_B Is Nothing, Nothing, DynDB_B.TreeView101)
    End Function

    Private Sub Find_ReplaceAll_DeleteAll_Data_B(Operation As GridOperation, ByRef Found As Boolean)
        Dim Tree As MyTreeView_B = SearchTree()
        If Tree Is Nothing Then Exit Sub
        Dim FindValue As String = Stored(GetFindValue())
        ' The pair's value is the system type for DMA nodes and the record type for favorites
        ' nodes. The same list also gives the display order.
        Dim Nodes As List(Of KeyValuePair(Of TreeNode, String)) = If(From = 9, FavoriteNodesInScope(), TreeNodesInScope())
        Dim Matches As New List(Of TreeNode)
        For Each Pair As KeyValuePair(Of TreeNode, String) In Nodes
            If If(From = 9, MatchFavorite(Pair.Key, Pair.Value, FindValue), MatchTreeRecord(Pair.Key.Tag.ToString, FindValue, Pair.Value)) Then Matches.Add(Pair.Key)
        Next
        Dim Order As List(Of TreeNode) = Nodes.Select(Function(p) p.Key).ToList
        ' Current is -1 when nothing is selected, or when the selected node is outside the scope,
        ' because IndexOf finds no match.
        Dim Current As Integer = If(Tree.SelectedNode Is Nothing, -1, Order.IndexOf(Tree.SelectedNode))
        ' Found is only ever set to True here, so the caller must clear it before the call.
        Select Case Operation
            Case GridOperation.FindNext
                ' Takes the first hit after the current node. For example, with hits at positions
                ' 2 and 7 and position 7 selected, Find Next finds nothing and Find Previous goes
                ' to 2.
                Dim NextNode As TreeNode = Matches.FirstOrDefault(Function(n) Order.IndexOf(n) > Current)
                If NextNode IsNot Nothing Then Found = True : Tree.SelectedNode = NextNode : NextNode.EnsureVisible()
            Case GridOperation.FindPrevious
                ' With no current node, Find Previous starts past the end and takes the last hit.
                If Current = -1 Then Current = Order.Count
                Dim PreviousNode As TreeNode = Matches.LastOrDefault(Function(n) Order.IndexOf(n) < Current)
                If PreviousNode IsNot Nothing Then Found = True : Tree.SelectedNode = PreviousNode : PreviousNode.EnsureVisible()
            Case GridOperation.ReplaceAll
                For Each n As TreeNode In Matches
                    ' CancelFlag is read before each node, so a cancel stops between records and
                    ' keeps the changes already made.
                    If CancelFlag Then Exit For
                    Found = True
                    If From = 9 Then ReplaceFavorite(n) : Continue For
                    ' Channels are changed through their row, so the node is selected first.
                    Tree.SelectedNode = n
                    ' The find value goes in as entered and the replace value as stored. The False
                    ' first argument differs from the True that Replace_Data_B passes for selected
                    ' nodes.
                    Replace_Data_B1(False, n, ComboBox3.Text, GetFindValue(), Stored(GetReplaceValue()))
                    Application.DoEvents()
                Next
            Case GridOperation.DeleteAll
                ' Favorites are deleted through the editor's own delete, after all hits are made
                ' the selection.
                If From = 9 Then Found = Matches.Count > 0 : Tree.SelectedNodes = Matches : DynDB_C.DeleteNodes(False) : Exit Select
                Tree.ClearSelectedNodes()
                For Each n As TreeNode In Matches
                    Found = True
                    ' Removing a system or group node takes its children out of the tree with it.
                    n.Remove()
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Replaces the chosen parameter in the selected nodes of the chosen kind.
    ''' </summary>
    Private Sub Replace_Data_B()
        If SearchTree() Is Nothing Then Exit Sub
        ' Works only on the nodes the user selected, never on the whole scope.
        If Not SearchTree.IsSelectedNodes Then
            Message(Me, "Select At Least One Node")
            Exit Sub
        End If
        ' The selection is copied first, because selecting or changing nodes during the loop would
        ' alter the collection being walked.
        For Each n As TreeNode In New List(Of TreeNode)(SearchTree.SelectedNodes)
            If From = 9 Then
                ' A favorites node is changed only if it is of the chosen record type and has the
                ' chosen field.
                If n.Tag.ToString.Split(vbTab(0))(0) = ComboBox2.Text AndAlso DynDB_C.FindReplaceField(n, ComboBox3.Text) IsNot Nothing Then ReplaceFavorite(n)
                Continue For
            End If
            Dim System As TreeNode = n
            ' Walks up to the system node, whose Tag holds the system type the parsers need.
            While System.Parent IsNot Nothing
                System = System.Parent
            End While
            ' Only nodes of the chosen kind are changed: a check that finds everything says so.
            Dim All As Boolean = CheckBox2.Checked
            ' CheckBox2 is forced on for this test so Match2 accepts any value, and then put back
            ' to the user's setting.
            CheckBox2.Checked = True
            Dim OfKind As Boolean = MatchTreeRecord(n.Tag.ToString, Stored(GetFindValue()), System.Tag.ToString.Split(","c)(2))
            CheckBox2.Checked = All
            If OfKind Then Replace_Data_B1(True, n, ComboBox3.Text, GetFindValue(), Stored(GetReplaceValue()))
        Next
    End Sub

#End Region

#Region " Class-1 database grids and log grids "

    ''' <summary>
    ''' The grids searched for a class-1 table: every bank, or the bank chosen.
    ''' </summary>
    Private Function DataAGrids(Kind As Integer) As List(Of MyDataGrid_A)
        Dim Grids As New List(Of MyDataGrid_A)
        With DynDB_A
            Select Case Kind
                Case 1
                    ' The eleven channel banks. ComboBox1 index 0 takes them all, and index n
                    ' takes bank n: index 3 gives DataGrid13.
                    Dim All() As MyDataGrid_A = {.DataGrid11, .DataGrid12, .DataGrid13, .DataGrid14, .DataGrid15, .DataGrid16, .DataGrid17, .DataGrid18, .DataGrid19, .DataGrid20, .DataGrid21}
                    If ComboBox1.SelectedIndex > 0 Then Grids.Add(All(ComboBox1.SelectedIndex - 1)) Else Grids.AddRange(All)
                Case 2
                    ' The search table has one grid, so the bank choice does not apply.
                    Grids.Add(.DataGrid3)
                Case 3
                    Dim All() As MyDataGrid_A = {.DataGrid31, .DataGrid32, .DataGrid33, .DataGrid34, .DataGrid35, .DataGrid36, .DataGrid37, .DataGrid38, .DataGrid39, .DataGrid40, .DataGrid41}
                    If ComboBox1.SelectedIndex > 0 Then Grids.Add(All(ComboBox1.SelectedIndex - 1)) Else Grids.AddRange(All)
            End Select
        End With
        ' A Kind other than 1, 2 or 3 gives an empty list, and the callers then find nothing.
        Return Grids
    End Function

    Private Shared Function GridRows(Grid As DataGrid) As IList
        ' An unbound grid is treated as having no rows.
        If Grid.DataSource Is Nothing Then Return New ArrayList
        ' The CurrencyManager's list is the rows in the order and filter the grid shows. Its
        ' indexes are the same as the grid's row numbers, which IsSelected and Select use.
        Return CType(Grid.BindingContext(Grid.DataSource, Grid.DataMember), CurrencyManager).List
    End Function

    ''' <summary>
    ''' Writes a value into a row's column, turned into the column's type.
    ''' </summary>
    Private Shared Sub SetRowValue(Row As DataRowView, Column As String, Value As String)
        Dim Type As Type = Row.Row.Table.Columns(Column).DataType
        If Type Is GetType(Boolean) Then
            ' "1" or "True" (any case, under Option Compare Text) gives True. Any other text, such
            ' as "0" or "", gives False.
            Row(Column) = Value = "1" OrElse Value = "True"
        ElseIf Type Is GetType(Decimal) Then
            ' Decimal columns take the formatted frequency's leading number through Val. Text with
            ' no number there becomes 0.
            Row(Column) = CDec(Val(FormatFreq2(Value)))
        Else
            Row(Column) = Value
        End If
        ' EndEdit commits the change to the underlying row at once.
        Row.EndEdit()
    End Sub

    Private Sub Find_SelectAll_ReplaceAll_DeleteAll_Data_A(Kind As Integer, Operation As GridOperation, ByRef Found As Boolean)
        If DynDB_A Is Nothing Then Exit Sub
        Dim Column As String = ColumnName()
        Dim FindValue As String = Stored(GetFindValue())
        ' Every row in scope as grid and row number, in the order the banks show them.
        Dim Hits As New List(Of KeyValuePair(Of MyDataGrid_A, Integer))
        Dim Order As New List(Of KeyValuePair(Of MyDataGrid_A, Integer))
        For Each Grid As MyDataGrid_A In DataAGrids(Kind)
            Dim Rows As IList = GridRows(Grid)
            For i As Integer = 0 To Rows.Count - 1
                Dim Pair As New KeyValuePair(Of MyDataGrid_A, Integer)(Grid, i)
                Order.Add(Pair)
                ' The cell is read through ToString, so a DBNull cell is compared as an empty
                ' string.
                If GetMatchFrom_DataA(CType(Rows(i), DataRowView)(Column).ToString, ComboBox3.Text, FindValue) Then Hits.Add(Pair)
            Next
        Next
        Found = Hits.Count > 0
        Select Case Operation
            Case GridOperation.FindNext, GridOperation.FindPrevious
                ' The current position is the first row that is both its grid's current row and
                ' selected. With none, Current is -1.
                Dim Current As Integer = Order.FindIndex(Function(p) p.Value = p.Key.CurrentRowIndex AndAlso p.Key.IsSelected(p.Value))
                Dim Target As KeyValuePair(Of MyDataGrid_A, Integer)
                If Operation = GridOperation.FindNext Then
                    Target = Hits.FirstOrDefault(Function(p) Order.IndexOf(p) > Current)
                Else
                    If Current = -1 Then Current = Order.Count
                    Target = Hits.LastOrDefault(Function(p) Order.IndexOf(p) < Current)
                End If
                ' A default pair has no grid, which means there is no hit in that direction. Found
                ' is then reset to False even though hits exist elsewhere.
                Found = Target.Key IsNot Nothing
                If Found Then ShowGridRow(Target.Key, Target.Value, True)
            Case GridOperation.SelectAll
                For Each Pair As KeyValuePair(Of MyDataGrid_A, Integer) In Hits
                    ' Selection is added without clearing earlier selections. Each hit also brings
                    ' its bank's tab to the front, so the last bank with a hit ends up in front.
                    ShowGridRow(Pair.Key, Pair.Value, False)
                Next
            Case GridOperation.ReplaceAll
                Dim Value As String = Stored(GetReplaceValue())
                For Each Pair As KeyValuePair(Of MyDataGrid_A, Integer) In Hits
                    ' A cancel stops between rows, and rows already changed stay changed.
                    If CancelFlag Then Exit For
                    SetRowValue(CType(GridRows(Pair.Key)(Pair.Value), DataRowView), Column, Value)
                Next
            Case GridOperation.DeleteAll
                For Each Pair As KeyValuePair(Of MyDataGrid_A, Integer) In Hits
                    ShowGridRow(Pair.Key, Pair.Value, False)
                Next
                ' The hits are selected first, then the editor's row routine deletes the
                ' selection. Kind*3 gives 3, 6 or 9 for the three tables.
                If Found Then DynDB_A.MoveCopyDeleteRows(True, Kind * 3, ComboBox1.SelectedIndex)
        End Select
    End Sub

    ''' <summary>
    ''' Brings a class-1 grid's bank to the front and selects one of its rows; Only clears the
    ''' other selections first.
    ''' </summary>
    Private Sub ShowGridRow(Grid As MyDataGrid_A, Row As Integer, Only As Boolean)
        Dim Page As TabPage = TryCast(Grid.Parent, TabPage)
        ' Only a grid placed directly on a tab page of a TabControl switches the tab.
        If Page IsNot Nothing AndAlso TypeOf Page.Parent Is TabControl Then CType(Page.Parent, TabControl).SelectedTab = Page
        If Only Then
            ' With Only, every row of the grid is unselected first, so the found row is the sole
            ' selection and Find Next can detect it as current.
            For i As Integer = 0 To GridRows(Grid).Count - 1
                Grid.UnSelect(i)
            Next
        End If
        ' Setting the current row first and then selecting it makes the row both current and
        ' selected, which is the state Find Next looks for.
        Grid.CurrentRowIndex = Row
        Grid.Select(Row)
    End Sub

    Private Function IsDataGridRowSelected(Grid As DataGrid) As Boolean
        ' True as soon as any row of the grid is selected. An unbound grid has no rows and gives
        ' False.
        For i As Integer = 0 To GridRows(Grid).Count - 1
            If Grid.IsSelected(i) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Replaces the chosen column in the selected rows of a class-1 grid.
    ''' </summary>
    Private Sub Replace_Data_A(Grid As DataGrid)
        Dim Rows As IList = GridRows(Grid)
        For i As Integer = 0 To Rows.Count - 1
            ' Only selected rows change. Unlike the log-grid version, no message is shown when
            ' none is selected.
            If Grid.IsSelected(i) Then SetRowValue(CType(Rows(i), DataRowView), ColumnName(), Stored(GetReplaceValue()))
        Next
    End Sub

    Private Sub Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(Grid As DataGridView, Kind As Integer, Operation As GridOperation, ByRef Found As Boolean)
        Dim Column As String = ColumnName()
        ' Nothing happens when the grid is absent or lacks the chosen column.
        If Grid Is Nothing OrElse Not Grid.Columns.Contains(Column) Then Exit Sub
        Dim FindValue As String = Stored(GetFindValue())
        Dim Hits As New List(Of Integer)
        For Each Row As DataGridViewRow In Grid.Rows
            ' The grid's blank new-row line is never tested or changed.
            If Row.IsNewRow Then Continue For
            ' An empty cell is compared as an empty string. Hits are row indexes in ascending
            ' order.
            If GetMatchFrom_LoggingRecording(If(Row.Cells(Column).Value, String.Empty).ToString, ComboBox3.Text, FindValue) Then Hits.Add(Row.Index)
        Next
        Found = Hits.Count > 0
        Dim Current As Integer = If(Grid.CurrentRow Is Nothing, -1, Grid.CurrentRow.Index)
        Select Case Operation
            Case GridOperation.FindNext, GridOperation.FindPrevious
                Dim Target As Integer = -1
                If Operation = GridOperation.FindNext Then
                    ' Takes the first hit below the current row, with no wrapping. For example,
                    ' with hits at rows 1 and 4 and row 4 current, Find Next finds nothing and
                    ' Find Previous goes to row 1.
                    Target = If(Hits.Any(Function(i) i > Current), Hits.First(Function(i) i > Current), -1)
                Else
                    If Current = -1 Then Current = Grid.Rows.Count
                    Target = If(Hits.Any(Function(i) i < Current), Hits.Last(Function(i) i < Current), -1)
                End If
                Found = Target > -1
                If Found Then
                    Grid.ClearSelection()
                    ' Setting CurrentCell moves the grid's current row to the hit, so the next
                    ' Find Next continues from there.
                    Grid.CurrentCell = Grid.Rows(Target).Cells(Column)
                    Grid.Rows(Target).Selected = True
                End If
            Case GridOperation.SelectAll, GridOperation.DeleteAll
                ' The selection is replaced by the hits. For Delete All the delete routine for the
                ' grid's Kind then removes the selected rows.
                Grid.ClearSelection()
                For Each i As Integer In Hits
                    Grid.Rows(i).Selected = True
                Next
                If Operation = GridOperation.DeleteAll AndAlso Found Then
                    Select Case Kind
                        Case 1 : fMain.DeleteHistoryRowsSelected(True)
                        Case 2 : fMain.DeleteRecordFilesSelected(True)
                        Case 3 : fMain.DeleteUIDRowsSelected(True)
                        Case 4 : fMain.DeleteFTORowsSelected(True)
                    End Select
                End If
            Case GridOperation.ReplaceAll
                For Each i As Integer In Hits
                    ' A check column receives a Boolean, True only for "Checked". Any other column
                    ' receives the replace text as entered. This loop does not look at CancelFlag.
                    Grid.Rows(i).Cells(Column).Value = If(TypeEditControl = 3, CObj(Stored(GetReplaceValue()) = "1"), GetReplaceValue())
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Replaces the chosen column in the selected rows of a log grid.
    ''' </summary>
    Private Sub Replace_Logging_Recording(Grid As DataGridView)
        Dim Column As String = ColumnName()
        If Grid Is Nothing OrElse Not Grid.Columns.Contains(Column) Then Exit Sub
        ' Only selected rows are changed. With none selected the user is told and nothing changes.
        If Grid.SelectedRows.Count = 0 Then
            Message(Me, "Select At Least One Row")
            Exit Sub
        End If
        For Each Row As DataGridViewRow In Grid.SelectedRows
            Row.Cells(Column).Value = If(TypeEditControl = 3, CObj(Stored(GetReplaceValue()) = "1"), GetReplaceValue())
        Next
    End Sub

#End Region


End Class
