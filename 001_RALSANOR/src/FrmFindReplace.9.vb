Option Compare Text

Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when TypeEditControl is not 1, 2 or 3.
    ''' </summary>
    Private Function GetMatchFrom_DataA(ByVal InStr As String, ByVal Parameter As String, ByVal FindValue As String) As Boolean
        ' String.Contains is case-sensitive even under Option Compare Text, so only names
        ' containing "Freq" are reformatted. The stored value is put into display form before it
        ' is compared.
        If Parameter.Contains("Freq") Then InStr = General.FormatFreq_A(InStr)
        Select Case TypeEditControl
            Case 1 'Text
                If Match1(InStr, FindValue) Then Return True
            Case 2 'Combo
                If Match2(InStr, FindValue) Then Return True
            Case 3 'Checkbox
                ' Checkbox values are turned into text by ToBoolString, so FindValue must use that
                ' same text for Match2 to succeed.
                If Match2(General.ToBoolString(InStr), FindValue) Then Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' "Tone" needs its labels and spacing normalised before the exact match. Every other parameter
    ''' uses the same rules as GetMatchFrom_DataA.
    ''' </summary>
    Private Function GetMatchFrom_LoggingRecording(ByVal InStr As String, ByVal Parameter As String, ByVal FindValue As String) As Boolean
        Dim Param As String = Parameter

        Select Case Param
            Case "Tone"
                ' Turns long tone labels in the search value into the short prefixes the stored
                ' value uses, for example "CTCSS 100.0" becomes "C 100.0". String.Replace is
                ' case-sensitive, so "ctcss" is left unchanged.
                FindValue = FindValue.Replace("CTCSS", "C").Replace("DCS", "D").Replace("NAC", "N").Replace("Color Code", "CC").Replace("RAN", "R").Replace("Area", "A")
                ' One pass turns each pair of spaces into one: "C  100.0" becomes "C 100.0", but
                ' three spaces still leave two.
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
    ''' Text-field match. A hidden CheckBox counts as unchecked. CheckBox5 switches from a
    ''' whole-value wildcard pattern to a substring search, and CheckBox1 makes the comparison
    ''' case-sensitive.
    ''' </summary>
    Private Function Match1(ByVal InStr As String, ByVal FindValue As String) As Boolean
        If Not CheckBox5.Visible OrElse Not CheckBox5.Checked Then
            'MatchCase
            If Not CheckBox1.Visible OrElse Not CheckBox1.Checked Then
                ' Like must match the whole string and honours *, ?, # and [ ] wildcards, so "46*"
                ' matches "462.5625" but "46" alone does not. An empty FindValue matches only an
                ' empty value.
                If InStr.ToUpper Like FindValue.ToUpper Then Return True
            Else 'new check for case sensitive
                ' Like ignores case in this file because of Option Compare Text, so a
                ' case-sensitive pattern match goes through CaseSensitive.Like1.
                If CaseSensitive.Like1(InStr, FindValue) Then Return True
            End If
        Else
            'MatchCase
            If Not CheckBox1.Visible OrElse Not CheckBox1.Checked Then
                ' In substring mode an empty FindValue gives IndexOf 0, so every value matches.
                If InStr.ToUpper.IndexOf(FindValue.ToUpper) > -1 Then Return True
            Else
                If InStr.IndexOf(FindValue) > -1 Then Return True
            End If
        End If
        Return False
    End Function

    Private Function Match2(ByVal InStr As String, ByVal FindValue As String) As Boolean
        ' Option Compare Text makes this = ignore case, so "fm" equals "FM". It compares the whole
        ' value with no wildcards. When CheckBox2 is checked, every value matches.
        If CheckBox2.Checked OrElse InStr = FindValue Then Return True
        Return False
    End Function

    Private Sub ToolTipShow(ByVal TitleText As String)
        ' Removes any earlier tooltip first. A label or From value with no branch below therefore
        ' leaves no tooltip at all.
        If Not Main.ToolTip1 Is Nothing Then Main.ToolTip1.Destroy()
        Select Case From
            Case 1 'Logging / Rec
                Dim t As DynamicDatabase_B = Main.DynDB_B
                ' Exit Select leaves the Select Case From, so nothing is shown when there is no
                ' DynDB_B form.
                If Main.DynDB_B Is Nothing Then Exit Select
                ' Under Option Compare Text these label cases match regardless of case.
                Select Case ComboBox3.Text
                    Case "System Name", "Group Name", "Site Name"
                        ToolTip.Show(t.TextBox101, t.TextBox101.Text, TitleText, "")
                    Case "Quick Key"
                        ' Only TypeData 2 and 5 keep Quick Key in ComboBox102_B. Every other
                        ' TypeData uses ComboBox102_A.
                        If TypeData = 2 OrElse TypeData = 5 Then
                            ToolTip.Show(t.ComboBox102_B, t.ComboBox102_B.Text, TitleText, "")
                        Else
                            ToolTip.Show(t.ComboBox102_A, t.ComboBox102_A.Text, TitleText, "")
                        End If
                    Case "Startup Key"
                        ToolTip.Show(t.ComboBox103, t.ComboBox103.Text, TitleText, "")
                    Case "Number Tag"
                        ' With these TypeData values the field is a grid column, so the value
                        ' comes from the row being changed rather than from a form control.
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
                            ' Boolean fields are shown as "Checked" or "Unchecked" instead of True
                            ' or False.
                            ToolTip.Show(t.DataGridView101, IIf(General.ToBool(t.FindReplaceModifyRow(TypeData, "Att")), "Checked", "Unchecked"), TitleText, "Att")
                        Else
                            ToolTip.Show(t.CheckBox133, IIf(General.ToBool(t.CheckBox133.Checked), "Checked", "Unchecked"), TitleText, "")
                        End If
                    Case "Lockout"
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
                        ' Only one of the two latitude boxes is visible at a time. If neither is
                        ' visible, no tooltip is shown.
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
                    ' This combined label reads the same P25NAC column or combo box as "P25 NAC".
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
                    ' RAN / Area values are stored in the ColorCode column.
                    Case "RAN / Area"
                        ToolTip.Show(t.DataGridView101, t.FindReplaceModifyRow(TypeData, "ColorCode"), TitleText, "ColorCode")
                End Select
            Case 2 'Data A Motorola
                Dim t As DynamicDatabase_A = Main.DynDB_A
                ' HiddenData holds the column name behind the label shown in ComboBox3.
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
                Dim t4Index As Integer = t.DataGrid11.TableStyles(0).GridColumnStyles.IndexOf(t.DataGrid11.TableStyles(0).GridColumnStyles(tParameter))
                ' + binds tighter than &, so selected index 2 gives "TabPage03" and "DataGrid13".
                ' The column index above comes from DataGrid11's style, so every tab grid must
                ' share that column order.
                Dim tDataGrid As DataGrid = CType(CType(t.TabControl5.Controls("TabPage0" & t.TabControl5.SelectedIndex + 1), TabPage).Controls("DataGrid" & t.TabControl5.SelectedIndex + 11), MyDataGrid_A)
                ' The column type is checked by name so that boolean columns show "Checked" or
                ' "Unchecked" rather than the raw cell value.
                If t.DataGrid11.TableStyles(0).GridColumnStyles(tParameter).GetType.Name = "DataGridBoolColumn" Then
                    ToolTip.Show(tDataGrid, If(CBool(tDataGrid(tDataGrid.CurrentRowIndex, t4Index)), "Checked", "Unchecked"), TitleText, tParameter)
                Else
                    ToolTip.Show(tDataGrid, tDataGrid(tDataGrid.CurrentRowIndex, t4Index), TitleText, tParameter)
                End If
            Case 3 'Data A
                Dim t As DynamicDatabase_A = Main.DynDB_A
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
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
                ' Tab 10 does not follow the numeric page naming, so it gets its own page suffix.
                If t.TabControl3.SelectedIndex = 10 Then
                    tSubs = "4A"
                Else
                    ' The integer is converted to its digits, so index 2 gives "32".
                    tSubs = t.TabControl3.SelectedIndex + 30
                End If
                ' + binds tighter than &, so the index is added before joining. Selected index 2
                ' gives "TabPage32" and "DataGrid33", while index 10 gives "TabPage4A" and
                ' "DataGrid41".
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
                ' Shows the raw value of the named column in the current row.
                ToolTip.Show(t.DataGridView6, t.DataGridView6.CurrentRow.Cells(tParameter).Value, TitleText, tParameter)
            Case 6 'Original Scan Selection List
                Dim t As FrmMain = Main.fMain
                Dim tItem As MyList = ComboBox3.SelectedItem
                Dim tParameter As String = tItem.HiddenData
                Select Case tParameter
                    ' "Non-Existing" is not a column, so its label is shown without reading any
                    ' cell.
                    Case "Non-Existing"
                        ToolTip.Show(t.DataGridView9, "Non-Existing", TitleText, tParameter)
                    Case Else
                        ' Checkbox cells are shown as "Checked" or "Unchecked". Any other cell
                        ' shows its raw value.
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

End Class
