' Applies one find-and-replace edit to the item behind a tree node. It writes the new value into a
' control or grid row held by Main.DynDB_B and then saves it. The single method branches on the
' parameter name. Settings for node levels 0 and 1 go into a named control, followed by
' SaveControlData with the node. Settings for level 2 go through FindReplaceModifyRow with a
' column key and the form's TypeData. Text comparison mode makes the Select Case match parameter
' names regardless of letter case, so "site name" selects the same branch as "Site Name".
Option Compare Text


Partial Public Class FrmFindReplace
    Inherits Form

    ''' <summary>
    ''' Replaces the value of the field named by Parameter on the item that Node points at.
    ''' FindValue is used only by the partial-replace branches (name and TGID fields); every other
    ''' branch overwrites the whole field with ReplaceValue. DisplayToolTip controls only whether a
    ''' "Replaced" tooltip appears after a write, so callers that loop over many nodes can pass
    ''' False. When the node level does not fit the parameter, nothing is written and no tooltip is
    ''' shown.
    ''' </summary>
    Private Sub Replace_Data_B1(ByVal DisplayToolTip As Boolean, ByVal Node As TreeNode, ByVal Parameter As String, ByVal FindValue As String, ByVal ReplaceValue As String)
        ' Local reference to the shared database object; all reads and writes below go through it.
        Dim DDB_B As DynamicDatabase_B = Main.DynDB_B
        ' The guard tests Main.DynDB_B itself, so no control or row is touched when the editor
        ' object is absent.
        If (Main.DynDB_B Is Nothing) Then Exit Sub

        Dim NodeTagStr As String = CType(Node.Tag, String)
        ' Zero for a root node and one deeper per level. Levels 0 and 1 are treated as group or
        ' site items whose settings live in controls, and level 2 as channel rows edited through
        ' FindReplaceModifyRow.
        Dim NodeLevel As Integer = Node.Level

        ' Any exception raised in a branch, such as a failing CBool or a missing grid row, is
        ' caught and dropped below. The caller gets no result or error, and the tooltip for that
        ' call is skipped.
        Try
            Dim Temp2 As String
            Dim Index As Integer
            ' Because of Option Compare Text, each Case string is compared without regard to
            ' letter case; the first Case that matches wins.
            Select Case Parameter
                ' The three name parameters all edit the same text box, so the caller's label only
                ' selects the branch.
                Case "System Name", "Group Name", "Site Name"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        ' Partial replacement happens only when CheckBox6 is visible, enabled and
                        ' checked. Otherwise the else branch replaces the whole name.
                        If (CheckBox6.Visible = True) AndAlso (CheckBox6.Enabled = True) AndAlso (CheckBox6.Checked = True) Then
                            Temp2 = DDB_B.TextBox101.Text
                            ' A hidden or unchecked CheckBox1 means a case-insensitive search,
                            ' done by upper-casing both strings; a visible, checked CheckBox1
                            ' means an exact-case IndexOf.
                            If (CheckBox1.Visible = False) OrElse (CheckBox1.Checked = False) Then
                                Index = Temp2.ToUpper.IndexOf(FindValue.ToUpper)
                            Else
                                Index = Temp2.IndexOf(FindValue)
                            End If
                            ' Only the first occurrence is replaced. IndexOf returns -1 when
                            ' FindValue is absent, and then nothing is written and no tooltip
                            ' shows.
                            If (Index > (-1)) Then
                                ' Remove and Insert at the same index swap the matched text. For
                                ' example, "Fire Dept North" with "dept" replaced by "Department"
                                ' gives "Fire Department North". Mid then keeps the first 16
                                ' characters, "Fire Department ", trailing space included.
                                Temp2 = Temp2.Remove(Index, FindValue.Length)
                                Temp2 = Temp2.Insert(Index, ReplaceValue)
                                ' Mid returns the whole string when it is shorter than 16
                                ' characters, so short results are stored unchanged.
                                DDB_B.TextBox101.Text = Mid(Temp2, 1, 16)
                                ' SaveControlData receives the node so the value is stored for
                                ' that tree item, not just shown in the text box.
                                DDB_B.SaveControlData(DDB_B.TextBox101, Node)
                                If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                            End If
                        Else
                            ' The whole-value branch writes ReplaceValue as given and does not cut
                            ' it to 16 characters.
                            DDB_B.TextBox101.Text = ReplaceValue
                            DDB_B.SaveControlData(DDB_B.TextBox101, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "Quick Key"
                    ' TypeData 2 or 5 uses the ComboBox102_B variant of the key box; any other
                    ' TypeData uses ComboBox102_A. Both are applied only at node levels 0 and 1.
                    If (TypeData = 2 OrElse TypeData = 5) Then
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            DDB_B.ComboBox102_B.Text = ReplaceValue
                            DDB_B.SaveControlData(DDB_B.ComboBox102_B, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    Else
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            DDB_B.ComboBox102_A.Text = ReplaceValue
                            DDB_B.SaveControlData(DDB_B.ComboBox102_A, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "Startup Key"
                    ' Like most branches below, this is a group-level setting, so level 2 nodes
                    ' are left alone.
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox103.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox103, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Number Tag"
                    ' For TypeData 3 or 6 the tag is a per-row column, changed only on level 2
                    ' nodes. For other types it is a group control at levels 0 and 1. With
                    ' TypeData 3, a level 0 node therefore gets no change.
                    If (TypeData = 3 OrElse TypeData = 6) Then
                        If (NodeLevel = 2) Then
                            DDB_B.FindReplaceModifyRow(TypeData, "NumberTag", ReplaceValue)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    Else
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            DDB_B.ComboBox151.Text = ReplaceValue
                            DDB_B.SaveControlData(DDB_B.ComboBox151, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "ID Scan / Search"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox115.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox115, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Modulation"
                    ' Modulation is a row column only for TypeData 3. TypeData 6 falls to the
                    ' group control here, unlike Number Tag.
                    If (TypeData = 3) Then
                        If (NodeLevel = 2) Then
                            DDB_B.FindReplaceModifyRow(TypeData, "Modulation", ReplaceValue)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    Else
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            DDB_B.ComboBox132.Text = ReplaceValue
                            DDB_B.SaveControlData(DDB_B.ComboBox132, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "Attenuation"
                    If (TypeData = 3) Then
                        If (NodeLevel = 2) Then
                            ' CBool converts text such as "True", "False" or a number. Text it
                            ' cannot convert throws, and the Catch then leaves the row unchanged.
                            DDB_B.FindReplaceModifyRow(TypeData, "Att", CBool(ReplaceValue))
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    Else
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            ' CBool is evaluated before the assignment, so an unconvertible
                            ' ReplaceValue leaves the check box state as it was.
                            DDB_B.CheckBox133.Checked = CBool(ReplaceValue)
                            DDB_B.SaveControlData(DDB_B.CheckBox133, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "Lockout"
                    ' The condition reduces to TypeData 3, 6 or 8: the Not turns "neither 3 nor 6"
                    ' into "3 or 6", and OrElse adds 8. Those types edit the row column at level
                    ' 2; the rest edit CheckBox104 at levels 0 and 1.
                    If Not ((TypeData <> 3) AndAlso (TypeData <> 6)) OrElse (TypeData = 8) Then
                        If (NodeLevel = 2) Then
                            DDB_B.FindReplaceModifyRow(TypeData, "Lockout", CBool(ReplaceValue))
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    Else
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            DDB_B.CheckBox104.Checked = CBool(ReplaceValue)
                            DDB_B.SaveControlData(DDB_B.CheckBox104, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "Hold Time"
                    ' Hold Time, Delay and the settings that follow write straight to one control
                    ' each and save it with the node.
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox105.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox105, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Delay"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox106.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox106, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Data Skip"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        ' Check-box parameters take "True"/"False" style text and go through CBool
                        ' like the Attenuation branch.
                        DDB_B.CheckBox107.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox107, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Control Ch. Only"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.CheckBox134.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox134, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "GPS Enable"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.CheckBox111.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox111, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Latitude"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        ' The decimal-degree text is saved first, then split into three parts for
                        ' the companion boxes.
                        DDB_B.TextBox112.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.TextBox112, Node)
                        ' ConvertDEGtoDMS1 is given True here and False in the Longitude branch.
                        ' Its result must have at least three elements, because indexes 0 to 2 are
                        ' read; a shorter array throws and the Catch ends the call.
                        Dim C2 As String() = General.ConvertDEGtoDMS1(ReplaceValue, True)
                        DDB_B.TextBox112_1.Text = C2(0)
                        ' Elements 0, 1 and 2 go to the _1, _2 and _3 boxes in that order.
                        DDB_B.TextBox112_2.Text = C2(1)
                        DDB_B.TextBox112_3.Text = C2(2)
                        DDB_B.SaveControlData(DDB_B.TextBox112_1, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Longitude"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        ' Longitude mirrors Latitude with the TextBox113 set of boxes.
                        DDB_B.TextBox113.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.TextBox113, Node)
                        Dim C2 As String() = General.ConvertDEGtoDMS1(ReplaceValue, False)
                        DDB_B.TextBox113_1.Text = C2(0)
                        DDB_B.TextBox113_2.Text = C2(1)
                        DDB_B.TextBox113_3.Text = C2(2)
                        DDB_B.SaveControlData(DDB_B.TextBox113_1, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Range"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        ' The text is set as typed; whether a ComboBox keeps text that is not in
                        ' its list depends on its DropDownStyle.
                        DDB_B.ComboBox114.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox114, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Record"
                    ' Record follows the same split as Number Tag. TypeData 3 or 6 writes a
                    ' boolean row column at level 2; other types set the ComboBox108 text at
                    ' levels 0 and 1.
                    If (TypeData = 3 OrElse TypeData = 6) Then
                        If (NodeLevel = 2) Then
                            DDB_B.FindReplaceModifyRow(TypeData, "Record", CBool(ReplaceValue))
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    Else
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            DDB_B.ComboBox108.Text = ReplaceValue
                            DDB_B.SaveControlData(DDB_B.ComboBox108, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "AGC Analog"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        ' The analog and digital AGC flags are separate check boxes, each saved on
                        ' its own.
                        DDB_B.CheckBox157.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox157, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "AGC Digital"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.CheckBox158.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox158, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "P25 Mode"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox109.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox109, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "P25 Level"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox110.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox110, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                ' Both names edit ComboBox155, so either label reaches the same setting.
                Case "P25 Waiting", "Digital Waiting"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox155.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox155, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "P25 NAC"
                    ' TypeData 3 writes the P25NAC row column on channel nodes; any other type
                    ' writes ComboBox156 on group nodes.
                    If (TypeData = 3) Then
                        If (NodeLevel = 2) Then
                            DDB_B.FindReplaceModifyRow(TypeData, "P25NAC", ReplaceValue)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    Else
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            DDB_B.ComboBox156.Text = ReplaceValue
                            DDB_B.SaveControlData(DDB_B.ComboBox156, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                ' This combined label takes exactly the same path as "P25 NAC" above, writing the
                ' P25NAC column or ComboBox156.
                Case "P25 NAC / Color Code / RAN / Area"
                    If (TypeData = 3) Then
                        If (NodeLevel = 2) Then
                            DDB_B.FindReplaceModifyRow(TypeData, "P25NAC", ReplaceValue)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    Else
                        If (NodeLevel = 0) Or (NodeLevel = 1) Then
                            DDB_B.ComboBox156.Text = ReplaceValue
                            DDB_B.SaveControlData(DDB_B.ComboBox156, Node)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "Emerg. Alert"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        ' The emergency alert settings below each map to one combo box: alert to
                        ' 119, level to 120, color to 159 and light to 152.
                        DDB_B.ComboBox119.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox119, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Emerg. Alert Level"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox120.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox120, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Emerg. Color"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox159.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox159, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Emerg. Light"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox152.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox152, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "I-Call"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox118.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox118, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "EDACS ID Format"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox131.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox131, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                ' Both ID format labels write ComboBox153; EDACS format uses ComboBox131.
                Case "Motorola ID Format", "ID Format"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox153.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox153, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Status Bit"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        ' Status Bit, Digital End Code, Priority ID Scan and Private / Protect are
                        ' all booleans parsed with CBool.
                        DDB_B.CheckBox116.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox116, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "End Code"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox117.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox117, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Digital End Code"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.CheckBox150.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox150, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Priority ID Scan"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.CheckBox154.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox154, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "State"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.ComboBox135.Text = ReplaceValue
                        DDB_B.SaveControlData(DDB_B.ComboBox135, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Private / Protect"
                    If (NodeLevel = 0) Or (NodeLevel = 1) Then
                        DDB_B.CheckBox160.Checked = CBool(ReplaceValue)
                        DDB_B.SaveControlData(DDB_B.CheckBox160, Node)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Channel Name"
                    ' Channel Name is a row value and is handled only for level 2 nodes.
                    If (NodeLevel = 2) Then
                        If (CheckBox6.Visible = True) AndAlso (CheckBox6.Enabled = True) AndAlso (CheckBox6.Checked = True) Then
                            ' Called with two arguments, FindReplaceModifyRow is used as a read of
                            ' the current row's ChannelName text. The three-argument calls below
                            ' write a value.
                            Temp2 = DDB_B.FindReplaceModifyRow(TypeData, "ChannelName")
                            If (CheckBox1.Visible = False) OrElse (CheckBox1.Checked = False) Then
                                ' Same case rule as the name branch above: a hidden or unchecked
                                ' CheckBox1 compares upper-cased copies.
                                Index = Temp2.ToUpper.IndexOf(FindValue.ToUpper)
                            Else
                                Index = Temp2.IndexOf(FindValue)
                            End If
                            If (Index > (-1)) Then
                                Temp2 = Temp2.Remove(Index, FindValue.Length)
                                Temp2 = Temp2.Insert(Index, ReplaceValue)
                                ' The spliced name is cut to 16 characters before it is written
                                ' back to the row.
                                DDB_B.FindReplaceModifyRow(TypeData, "ChannelName", Mid(Temp2, 1, 16))
                                If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                            End If
                        Else
                            ' Whole-name replacement writes ReplaceValue without the 16-character
                            ' cut.
                            DDB_B.FindReplaceModifyRow(TypeData, "ChannelName", ReplaceValue)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "Frequency"
                    If (NodeLevel = 2) Then
                        ' The frequency text is passed through General.FormatFreq1 before being
                        ' stored, so the row holds the formatted form rather than the raw input.
                        DDB_B.FindReplaceModifyRow(TypeData, "Frequency", General.FormatFreq1(ReplaceValue))
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Audio Type"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "AudioType", ReplaceValue)
                        ' After the AudioType change, the current grid row is passed to
                        ' Me_DataBindingComplete1 so the row display is redone. CurrentRow must be
                        ' set; if it is Nothing the call throws after the row was already changed,
                        ' and the tooltip is skipped.
                        DDB_B.DataGridView101.Me_DataBindingComplete1(DDB_B.DataGridView101.CurrentRow.Index, String.Empty, String.Empty)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Tone L/O"
                    If (NodeLevel = 2) Then
                        ' Tone lockout and Priority are boolean columns, so ReplaceValue goes
                        ' through CBool first.
                        DDB_B.FindReplaceModifyRow(TypeData, "ToneLO", CBool(ReplaceValue))
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Tone"
                    If (NodeLevel = 2) Then
                        ' Tone, the alert columns and the volume offset take ReplaceValue as text
                        ' without conversion.
                        DDB_B.FindReplaceModifyRow(TypeData, "Tone", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Priority"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "Pri", CBool(ReplaceValue))
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Alert Tone"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "AlertTone", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Alert Level"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "AlertLevel", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Alert Light"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "AlertLight", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Alert Color"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "AlertColor", ReplaceValue)
                        ' As with Audio Type, a color change re-runs the row display handler for
                        ' the current row.
                        DDB_B.DataGridView101.Me_DataBindingComplete1(DDB_B.DataGridView101.CurrentRow.Index, String.Empty, String.Empty)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Volume Offset"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "VolOffset", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "P25 NAC"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "P25NAC", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "TGID Name"
                    If (NodeLevel = 2) Then
                        If (CheckBox6.Visible = True) AndAlso (CheckBox6.Enabled = True) AndAlso (CheckBox6.Checked = True) Then
                            ' TGID Name follows the Channel Name pattern: read the current text,
                            ' splice in ReplaceValue at the first match, and cut it to 16
                            ' characters.
                            Temp2 = DDB_B.FindReplaceModifyRow(TypeData, "TGIDName")
                            If (CheckBox1.Visible = False) OrElse (CheckBox1.Checked = False) Then
                                Index = Temp2.ToUpper.IndexOf(FindValue.ToUpper)
                            Else
                                Index = Temp2.IndexOf(FindValue)
                            End If
                            If (Index > (-1)) Then
                                Temp2 = Temp2.Remove(Index, FindValue.Length)
                                Temp2 = Temp2.Insert(Index, ReplaceValue)
                                DDB_B.FindReplaceModifyRow(TypeData, "TGIDName", Mid(Temp2, 1, 16))
                                If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                            End If
                        Else
                            DDB_B.FindReplaceModifyRow(TypeData, "TGIDName", ReplaceValue)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "TGID"
                    If (NodeLevel = 2) Then
                        If (CheckBox6.Visible = True) AndAlso (CheckBox6.Enabled = True) AndAlso (CheckBox6.Checked = True) Then
                            ' The TGID value is handled as text here, so partial replacement works
                            ' on its characters. For example, finding "12" in "1234" and replacing
                            ' it with "9" gives "934".
                            Temp2 = DDB_B.FindReplaceModifyRow(TypeData, "TGID")
                            If (CheckBox1.Visible = False) OrElse (CheckBox1.Checked = False) Then
                                Index = Temp2.ToUpper.IndexOf(FindValue.ToUpper)
                            Else
                                Index = Temp2.IndexOf(FindValue)
                            End If
                            If (Index > (-1)) Then
                                Temp2 = Temp2.Remove(Index, FindValue.Length)
                                Temp2 = Temp2.Insert(Index, ReplaceValue)
                                ' The same 16-character cut applies to the spliced TGID.
                                DDB_B.FindReplaceModifyRow(TypeData, "TGID", Mid(Temp2, 1, 16))
                                If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                            End If
                        Else
                            DDB_B.FindReplaceModifyRow(TypeData, "TGID", ReplaceValue)
                            If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                        End If
                    End If

                Case "LCN"
                    If (NodeLevel = 2) Then
                        ' LCN, Color Code and TDMA Slot each write one row column at level 2 only.
                        DDB_B.FindReplaceModifyRow(TypeData, "LCN", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "Color Code"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "ColorCode", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "TDMA Slot"
                    If (NodeLevel = 2) Then
                        DDB_B.FindReplaceModifyRow(TypeData, "TDMASlot", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

                Case "RAN / Area"
                    If (NodeLevel = 2) Then
                        ' RAN / Area shares the ColorCode column with the Color Code parameter, so
                        ' either label writes the same row field.
                        DDB_B.FindReplaceModifyRow(TypeData, "ColorCode", ReplaceValue)
                        If (DisplayToolTip = True) Then ToolTipShow("Replaced")
                    End If

            End Select
        Catch ex As Exception
        End Try

        ' Only the local reference is cleared; Main.DynDB_B keeps the object.
        DDB_B = Nothing
    End Sub

End Class
