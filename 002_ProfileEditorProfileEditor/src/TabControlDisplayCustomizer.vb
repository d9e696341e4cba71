''' <summary>
''' Shares one set of editing controls among seven display tab pages, each of which holds its own
''' display customizer. The set is three buttons, two option labels, a combo box and two color
''' palettes, and only the selected page shows it. When the tab changes, the set is moved onto the
''' selected page. When a customizer raises SetItemColor, the combo box or label is filled from the
''' chosen item and its fore and back colors are loaded into the palettes. Palette edits, combo
''' choices and button clicks then go back to the customizer paired with the selected tab. Every
''' handler must keep the same pairing: SimpleConventional with 1, SimpleTrunk with 2,
''' DetailConventional with 3, DetailTrunk with 4, SearchCloseCall with 5, Weather with 6 and
''' ToneOut with 7.
''' </summary>
Public Class TabControlDisplayCustomizer

    ''' <summary>
    ''' Moves the shared controls onto whichever page is now selected and asks that page's
    ''' customizer to set its default button. The previous page is not tracked, so the controls are
    ''' detached from all seven pages first. A page that does not currently hold them is unaffected,
    ''' because ControlCollection.Remove ignores a control it does not contain.
    ''' </summary>
    Public Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
        With TabPageDisplaySimpleConventional
            .Controls.Remove(ButtonCopyTo)
            .Controls.Remove(ButtonResetDefault)
            .Controls.Remove(ButtonSetTestColors)
            .Controls.Remove(LabelOptionItem)
            .Controls.Remove(ComboBox1)
            .Controls.Remove(LabelOptionItem2)
            .Controls.Remove(ColorPallet1)
            .Controls.Remove(ColorPallet2)
        End With
        With TabPageDisplaySimpleTrunk
            .Controls.Remove(ButtonCopyTo)
            .Controls.Remove(ButtonResetDefault)
            .Controls.Remove(ButtonSetTestColors)
            .Controls.Remove(LabelOptionItem)
            .Controls.Remove(ComboBox1)
            .Controls.Remove(LabelOptionItem2)
            .Controls.Remove(ColorPallet1)
            .Controls.Remove(ColorPallet2)
        End With
        With TabPageDisplayDetailConventional
            .Controls.Remove(ButtonCopyTo)
            .Controls.Remove(ButtonResetDefault)
            .Controls.Remove(ButtonSetTestColors)
            .Controls.Remove(LabelOptionItem)
            .Controls.Remove(ComboBox1)
            .Controls.Remove(LabelOptionItem2)
            .Controls.Remove(ColorPallet1)
            .Controls.Remove(ColorPallet2)
        End With
        With TabPageDisplayDetailTrunk
            .Controls.Remove(ButtonCopyTo)
            .Controls.Remove(ButtonResetDefault)
            .Controls.Remove(ButtonSetTestColors)
            .Controls.Remove(LabelOptionItem)
            .Controls.Remove(ComboBox1)
            .Controls.Remove(LabelOptionItem2)
            .Controls.Remove(ColorPallet1)
            .Controls.Remove(ColorPallet2)
        End With
        With TabPageDisplaySearchCloseCall
            .Controls.Remove(ButtonCopyTo)
            .Controls.Remove(ButtonResetDefault)
            .Controls.Remove(ButtonSetTestColors)
            .Controls.Remove(LabelOptionItem)
            .Controls.Remove(ComboBox1)
            .Controls.Remove(LabelOptionItem2)
            .Controls.Remove(ColorPallet1)
            .Controls.Remove(ColorPallet2)
        End With
        With TabPageDisplayWeather
            .Controls.Remove(ButtonCopyTo)
            .Controls.Remove(ButtonResetDefault)
            .Controls.Remove(ButtonSetTestColors)
            .Controls.Remove(LabelOptionItem)
            .Controls.Remove(ComboBox1)
            .Controls.Remove(LabelOptionItem2)
            .Controls.Remove(ColorPallet1)
            .Controls.Remove(ColorPallet2)
        End With
        With TabPageDisplayToneOut
            .Controls.Remove(ButtonCopyTo)
            .Controls.Remove(ButtonResetDefault)
            .Controls.Remove(ButtonSetTestColors)
            .Controls.Remove(LabelOptionItem)
            .Controls.Remove(ComboBox1)
            .Controls.Remove(LabelOptionItem2)
            .Controls.Remove(ColorPallet1)
            .Controls.Remove(ColorPallet2)
        End With
        ' Only one branch runs, so the shared controls end up on at most one page. If TabControl2
        ' gets a page that matches none of these branches, the controls stay detached and that
        ' page shows no editing tools. A new page therefore needs its own branch here and in every
        ' handler below.
        If TabControl2.SelectedTab Is TabPageDisplaySimpleConventional Then
            ' SetDefaultButton is called before the controls are re-added. Each branch calls it on
            ' the customizer that belongs to the page it fills, so the pairing here must match the
            ' other handlers.
            DisplayCustomizer1.SetDefaultButton()
            With TabPageDisplaySimpleConventional
                .Controls.Add(ButtonCopyTo)
                .Controls.Add(ButtonResetDefault)
                .Controls.Add(ButtonSetTestColors)
                .Controls.Add(LabelOptionItem)
                .Controls.Add(ComboBox1)
                .Controls.Add(LabelOptionItem2)
                .Controls.Add(ColorPallet1)
                .Controls.Add(ColorPallet2)
            End With
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySimpleTrunk Then
            DisplayCustomizer2.SetDefaultButton()
            With TabPageDisplaySimpleTrunk
                .Controls.Add(ButtonCopyTo)
                .Controls.Add(ButtonResetDefault)
                .Controls.Add(ButtonSetTestColors)
                .Controls.Add(LabelOptionItem)
                .Controls.Add(ComboBox1)
                .Controls.Add(LabelOptionItem2)
                .Controls.Add(ColorPallet1)
                .Controls.Add(ColorPallet2)
            End With
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailConventional Then
            DisplayCustomizer3.SetDefaultButton()
            With TabPageDisplayDetailConventional
                .Controls.Add(ButtonCopyTo)
                .Controls.Add(ButtonResetDefault)
                .Controls.Add(ButtonSetTestColors)
                .Controls.Add(LabelOptionItem)
                .Controls.Add(ComboBox1)
                .Controls.Add(LabelOptionItem2)
                .Controls.Add(ColorPallet1)
                .Controls.Add(ColorPallet2)
            End With
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailTrunk Then
            DisplayCustomizer4.SetDefaultButton()
            With TabPageDisplayDetailTrunk
                .Controls.Add(ButtonCopyTo)
                .Controls.Add(ButtonResetDefault)
                .Controls.Add(ButtonSetTestColors)
                .Controls.Add(LabelOptionItem)
                .Controls.Add(ComboBox1)
                .Controls.Add(LabelOptionItem2)
                .Controls.Add(ColorPallet1)
                .Controls.Add(ColorPallet2)
            End With
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySearchCloseCall Then
            DisplayCustomizer5.SetDefaultButton()
            With TabPageDisplaySearchCloseCall
                .Controls.Add(ButtonCopyTo)
                .Controls.Add(ButtonResetDefault)
                .Controls.Add(ButtonSetTestColors)
                .Controls.Add(LabelOptionItem)
                .Controls.Add(ComboBox1)
                .Controls.Add(LabelOptionItem2)
                .Controls.Add(ColorPallet1)
                .Controls.Add(ColorPallet2)
            End With
        ElseIf TabControl2.SelectedTab Is TabPageDisplayWeather Then
            DisplayCustomizer6.SetDefaultButton()
            With TabPageDisplayWeather
                .Controls.Add(ButtonCopyTo)
                .Controls.Add(ButtonResetDefault)
                .Controls.Add(ButtonSetTestColors)
                .Controls.Add(LabelOptionItem)
                .Controls.Add(ComboBox1)
                .Controls.Add(LabelOptionItem2)
                .Controls.Add(ColorPallet1)
                .Controls.Add(ColorPallet2)
            End With
        ElseIf TabControl2.SelectedTab Is TabPageDisplayToneOut Then
            DisplayCustomizer7.SetDefaultButton()
            With TabPageDisplayToneOut
                .Controls.Add(ButtonCopyTo)
                .Controls.Add(ButtonResetDefault)
                .Controls.Add(ButtonSetTestColors)
                .Controls.Add(LabelOptionItem)
                .Controls.Add(ComboBox1)
                .Controls.Add(LabelOptionItem2)
                .Controls.Add(ColorPallet1)
                .Controls.Add(ColorPallet2)
            End With
        End If
        ' Both palettes are placed from DisplayCustomizer1's right edge whatever tab is selected.
        ' They line up beside the other customizers only when those share the same right edge. For
        ' example, if DisplayCustomizer1.Right is 500, the palettes sit at x = 520, with the
        ' foreground palette at y = 70 and the background palette at y = 400.
        ColorPallet1.Location = New Point(DisplayCustomizer1.Right + 20, 70)
        ColorPallet2.Location = New Point(DisplayCustomizer1.Right + 20, 400)
    End Sub

    ''' <summary>
    ''' Handles SetItemColor from all seven customizers. Name tells which customizer raised the
    ''' event and Button is the item it selected. A Nothing item returns at once and leaves the
    ''' combo box, label and palettes showing the previous item.
    ''' </summary>
    Private Sub DisplayCustomizer_SetItemColor(Name As String, Button As DispCustomizeItem) Handles DisplayCustomizer3.SetItemColor, DisplayCustomizer2.SetItemColor, DisplayCustomizer1.SetItemColor, DisplayCustomizer7.SetItemColor, DisplayCustomizer6.SetItemColor, DisplayCustomizer5.SetItemColor, DisplayCustomizer4.SetItemColor
        If Button Is Nothing Then Return
        Dim ForeColor As Color
        Dim BackColor As Color
        ' The colors are copied before the combo box is rebuilt. They are applied to the palettes
        ' only at the end, after the tab and Name check.
        ForeColor = Button.ForeColor
        BackColor = Button.BackColor
        ' The list is cleared first so that options from the previously selected item do not pile
        ' up with the new item's options.
        ComboBox1.Items.Clear()
        Dim ParamTable As ParameterList = Nothing
        ' A Fix item hides the combo box and leaves ParamTable as Nothing, so no options are
        ' listed. The four other listed types show the combo box and each loads its own parameter
        ' table from DispItemList. A type not listed here leaves ParamTable as Nothing and keeps
        ' the combo box visibility from the previous item.
        Select Case Button.DisplayItemType
            Case DispCustomizeItem.DispItemType.Fix
                ComboBox1.Visible = False
            Case DispCustomizeItem.DispItemType.Huge
                ComboBox1.Visible = True
                ParamTable = DispItemList.GetHughParameterTable
            Case DispCustomizeItem.DispItemType.Large
                ComboBox1.Visible = True
                ParamTable = DispItemList.GetLargeParameterTable
            Case DispCustomizeItem.DispItemType.Small
                ComboBox1.Visible = True
                ParamTable = DispItemList.GetSmallParameterTable
            Case DispCustomizeItem.DispItemType.Icon
                ComboBox1.Visible = True
                ParamTable = DispItemList.GeticonParameterTable
        End Select

        If ParamTable IsNot Nothing Then
            ' Each row adds one entry to the combo box, built from its first two elements with
            ' element 1 passed before element 0. Every row must therefore hold at least two
            ' strings. ComboBox1_DropDownClosed later sends the entry's HiddenData to the active
            ' customizer.
            For Each Param() As String In ParamTable
                ComboBox1.Items.Add(New MyList(Param(1), Param(0)))
            Next
        End If
        ' The label and the combo box are never visible together: the label appears only for items
        ' without options, such as Fix. Both receive Text1, so whichever one is visible shows the
        ' item's current value.
        LabelOptionItem2.Visible = Not (ComboBox1.Visible)
        ComboBox1.Text = Button.Text1
        LabelOptionItem2.Text = Button.Text1

        ' The combo box and label above are refreshed for any sender, but the palettes are loaded
        ' only when the event comes from the customizer of the visible tab. Name is matched
        ' against literal control names, so renaming a customizer breaks that match without an
        ' error. For example, with DetailTrunk selected, Name "DisplayCustomizer4" loads both
        ' palettes, while "DisplayCustomizer3" leaves them unchanged.
        If TabControl2.SelectedTab Is TabPageDisplaySimpleConventional AndAlso Name = "DisplayCustomizer1" Then
            ColorPallet1.SetItemColor(ForeColor)
            ColorPallet2.SetItemColor(BackColor)
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySimpleTrunk AndAlso Name = "DisplayCustomizer2" Then
            ColorPallet1.SetItemColor(ForeColor)
            ColorPallet2.SetItemColor(BackColor)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailConventional AndAlso Name = "DisplayCustomizer3" Then
            ColorPallet1.SetItemColor(ForeColor)
            ColorPallet2.SetItemColor(BackColor)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailTrunk AndAlso Name = "DisplayCustomizer4" Then
            ColorPallet1.SetItemColor(ForeColor)
            ColorPallet2.SetItemColor(BackColor)
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySearchCloseCall AndAlso Name = "DisplayCustomizer5" Then
            ColorPallet1.SetItemColor(ForeColor)
            ColorPallet2.SetItemColor(BackColor)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayWeather AndAlso Name = "DisplayCustomizer6" Then
            ColorPallet1.SetItemColor(ForeColor)
            ColorPallet2.SetItemColor(BackColor)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayToneOut AndAlso Name = "DisplayCustomizer7" Then
            ColorPallet1.SetItemColor(ForeColor)
            ColorPallet2.SetItemColor(BackColor)
        End If
    End Sub

    ''' <summary>
    ''' A change in the foreground palette is passed to the customizer of the visible tab through
    ''' ForeColorChanged1. If no known tab is selected, the color goes nowhere.
    ''' </summary>
    Private Sub ColorPallet1_ColorChange(Color As Color) Handles ColorPallet1.ColorChange
        If TabControl2.SelectedTab Is TabPageDisplaySimpleConventional Then
            DisplayCustomizer1.ForeColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySimpleTrunk Then
            DisplayCustomizer2.ForeColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailConventional Then
            DisplayCustomizer3.ForeColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailTrunk Then
            DisplayCustomizer4.ForeColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySearchCloseCall Then
            DisplayCustomizer5.ForeColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayWeather Then
            DisplayCustomizer6.ForeColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayToneOut Then
            DisplayCustomizer7.ForeColorChanged1(Color)
        End If
    End Sub

    ''' <summary>
    ''' Works like the foreground palette handler, but sends the color to BackColorChanged1 so the
    ''' selected item's background changes instead.
    ''' </summary>
    Private Sub ColorPallet2_ColorChange(Color As Color) Handles ColorPallet2.ColorChange
        If TabControl2.SelectedTab Is TabPageDisplaySimpleConventional Then
            DisplayCustomizer1.BackColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySimpleTrunk Then
            DisplayCustomizer2.BackColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailConventional Then
            DisplayCustomizer3.BackColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailTrunk Then
            DisplayCustomizer4.BackColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySearchCloseCall Then
            DisplayCustomizer5.BackColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayWeather Then
            DisplayCustomizer6.BackColorChanged1(Color)
        ElseIf TabControl2.SelectedTab Is TabPageDisplayToneOut Then
            DisplayCustomizer7.BackColorChanged1(Color)
        End If
    End Sub

    ''' <summary>
    ''' The reset button's own caption is used as the confirmation prompt. Any answer other than Yes
    ''' leaves the customizer untouched. If the user confirms, only the customizer of the visible
    ''' tab returns to its defaults.
    ''' </summary>
    Private Sub ButtonResetDefault_Click(sender As Object, e As EventArgs) Handles ButtonResetDefault.Click
        If MyMessageBox.Show(Me, ButtonResetDefault.Text, "Profile Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return

        If TabControl2.SelectedTab Is TabPageDisplaySimpleConventional Then
            DisplayCustomizer1.SetDefaults()
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySimpleTrunk Then
            DisplayCustomizer2.SetDefaults()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailConventional Then
            DisplayCustomizer3.SetDefaults()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailTrunk Then
            DisplayCustomizer4.SetDefaults()
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySearchCloseCall Then
            DisplayCustomizer5.SetDefaults()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayWeather Then
            DisplayCustomizer6.SetDefaults()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayToneOut Then
            DisplayCustomizer7.SetDefaults()
        End If
    End Sub

    ''' <summary>
    ''' Unlike reset, this asks for no confirmation: the customizer of the visible tab applies its
    ''' test colors at once.
    ''' </summary>
    Private Sub ButtonSetTestColors_Click(sender As Object, e As EventArgs) Handles ButtonSetTestColors.Click
        If TabControl2.SelectedTab Is TabPageDisplaySimpleConventional Then
            DisplayCustomizer1.SetTestColors()
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySimpleTrunk Then
            DisplayCustomizer2.SetTestColors()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailConventional Then
            DisplayCustomizer3.SetTestColors()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailTrunk Then
            DisplayCustomizer4.SetTestColors()
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySearchCloseCall Then
            DisplayCustomizer5.SetTestColors()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayWeather Then
            DisplayCustomizer6.SetTestColors()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayToneOut Then
            DisplayCustomizer7.SetTestColors()
        End If
    End Sub

    ''' <summary>
    ''' DropDownClosed also fires when the list is closed without a new choice, in which case the
    ''' current selection is sent again. With nothing selected, CType yields Nothing and the handler
    ''' does nothing. The cast succeeds because the only items ever added are MyList entries from
    ''' DisplayCustomizer_SetItemColor.
    ''' </summary>
    Private Sub ComboBox1_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox1.DropDownClosed
        Dim selectedList As MyList = CType(ComboBox1.SelectedItem, MyList)

        ' HiddenData from the chosen entry, not its visible text, is what the active customizer
        ' receives through SetDisplayItems2.
        If selectedList IsNot Nothing Then
            If TabControl2.SelectedTab Is TabPageDisplaySimpleConventional Then
                DisplayCustomizer1.SetDisplayItems2(selectedList.HiddenData)
            ElseIf TabControl2.SelectedTab Is TabPageDisplaySimpleTrunk Then
                DisplayCustomizer2.SetDisplayItems2(selectedList.HiddenData)
            ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailConventional Then
                DisplayCustomizer3.SetDisplayItems2(selectedList.HiddenData)
            ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailTrunk Then
                DisplayCustomizer4.SetDisplayItems2(selectedList.HiddenData)
            ElseIf TabControl2.SelectedTab Is TabPageDisplaySearchCloseCall Then
                DisplayCustomizer5.SetDisplayItems2(selectedList.HiddenData)
            ElseIf TabControl2.SelectedTab Is TabPageDisplayWeather Then
                DisplayCustomizer6.SetDisplayItems2(selectedList.HiddenData)
            ElseIf TabControl2.SelectedTab Is TabPageDisplayToneOut Then
                DisplayCustomizer7.SetDisplayItems2(selectedList.HiddenData)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the visible page's settings to its partner pages. The copy pairs run both ways: 1 and
    ''' 2, and 3 and 4. Pages 5, 6 and 7 form a group, where the source page is copied to the other
    ''' two. Only Cancel aborts the copy.
    ''' </summary>
    Private Sub ButtonCopyTo_Click(sender As Object, e As EventArgs) Handles ButtonCopyTo.Click
        If TabControl2.SelectedTab Is TabPageDisplaySimpleConventional Then
            ' The prompt names the target page, so its wording must change along with the SetCopy
            ' call below it. GetCopy always runs on the source before SetCopy runs on the target.
            ' SetCopy takes no argument, so the copied settings travel through state that GetCopy
            ' fills in.
            If MyMessageBox.Show(Me, "This page settings will be copied to ""Simple Trunk""", "Profile Editor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
            DisplayCustomizer1.GetCopy()
            DisplayCustomizer2.SetCopy()
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySimpleTrunk Then
            If MyMessageBox.Show(Me, "This page settings will be copied to ""Simple Conventional""", "Profile Editor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
            DisplayCustomizer2.GetCopy()
            DisplayCustomizer1.SetCopy()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailConventional Then
            If MyMessageBox.Show(Me, "This page settings will be copied to ""Detail Trunk""", "Profile Editor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
            DisplayCustomizer3.GetCopy()
            DisplayCustomizer4.SetCopy()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayDetailTrunk Then
            If MyMessageBox.Show(Me, "This page settings will be copied to ""Detail Conventional""", "Profile Editor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
            DisplayCustomizer4.GetCopy()
            DisplayCustomizer3.SetCopy()
        ElseIf TabControl2.SelectedTab Is TabPageDisplaySearchCloseCall Then
            ' One GetCopy on the source serves both targets, so both SetCopy calls apply the same
            ' captured settings.
            If MyMessageBox.Show(Me, "This page settings will be copied to ""Weather and Tone Out""", "Profile Editor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
            DisplayCustomizer5.GetCopy()
            DisplayCustomizer6.SetCopy()
            DisplayCustomizer7.SetCopy()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayWeather Then
            If MyMessageBox.Show(Me, "This page settings will be copied to ""Search/Close Call and Tone Out""", "Profile Editor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
            DisplayCustomizer6.GetCopy()
            DisplayCustomizer5.SetCopy()
            DisplayCustomizer7.SetCopy()
        ElseIf TabControl2.SelectedTab Is TabPageDisplayToneOut Then
            ' The two targets are set in reverse order here compared with the Search/Close Call
            ' branch. Both still read the single capture made by DisplayCustomizer7.GetCopy just
            ' before.
            If MyMessageBox.Show(Me, "This page settings will be copied to ""Search/Close Call and Weather""", "Profile Editor", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub
            DisplayCustomizer7.GetCopy()
            DisplayCustomizer6.SetCopy()
            DisplayCustomizer5.SetCopy()
        End If
    End Sub

End Class
