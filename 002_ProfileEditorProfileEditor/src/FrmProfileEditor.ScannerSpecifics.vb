' Merges a saved profile line into a default template and adapts the profile editor to the
' selected scanner model; it also handles the dark-mode menu toggle. FindandReplaceInDefault takes
' one tab-separated profile line and finds the matching template line by its first field, and by
' its Id-bearing fields when there are any. It writes the profile's non-blank values over that
' line, changing the caller's list in place. SetScannerSpecifics first removes or hides every
' model-dependent tab page, control and grid column. It then turns back on only what the branch
' for _RadioType lists, so every model starts from the same hidden baseline.
Imports System.Text.RegularExpressions

Partial Public Class FrmProfileEditor
    Inherits BaseForm

    ''' <summary>
    ''' Dimmer group box, made visible only in the SDS200 and SDS200E branches of
    ''' SetScannerSpecifics and hidden for every other model.
    ''' </summary>
    Private WithEvents groupBox_Dimmers As DMGroupBox


    ''' <summary>
    ''' Maps the menu item's checked state to DarkModeMode, 1 for checked and 0 for unchecked, then
    ''' calls SetDarkMode once the new mode is stored.
    ''' </summary>
    Private Sub DarkModeToolStripMenuItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DarkModeToolStripMenuItem.CheckedChanged
        If Not DarkModeToolStripMenuItem.Checked Then

            DarkModeMode = 0

        Else

            DarkModeMode = 1
        End If

        SetDarkMode()
    End Sub


    ''' <summary>
    ''' Updates TempDefaultList in place and returns nothing. The first template line that matches
    ''' ProfileLine takes the profile's values. If no line matches, the list is left unchanged and
    ''' the profile line is dropped. Lines are compared field by field after SplitTab, and the
    ''' updated line is joined again with tabs.
    ''' </summary>
    Private Sub FindandReplaceInDefault(ByVal ProfileLine As String, ByVal TempDefaultList As List(Of String))
        Dim ProfileFields As String() = SplitTab(ProfileLine)
        For i = 0 To TempDefaultList.Count - 1
            Dim DefaultLine = SplitTab(TempDefaultList(i))

            ' Header keys are never matched, so a profile can never overwrite the template's
            ' TargetModel, FormatVersion or ProductName values.
            If DefaultLine(0) = "TargetModel" OrElse DefaultLine(0) = "FormatVersion" OrElse DefaultLine(0) = "ProductName" Then
                Continue For
            End If
            ' These flags pick the matching rule: an "Id=" in the template's third field needs an
            ' exact match on three fields, an "Id=" only in the second field needs a numeric Id
            ' match, and no "Id=" needs only the key to match.
            Dim Default1Id As Boolean = False
            Dim Default2Id As Boolean = False
            ' The length checks keep short template lines, such as a bare key, from indexing past
            ' the end of the array.
            If DefaultLine.Length > 1 AndAlso DefaultLine(1).Contains("Id=") Then
                Default1Id = True
            End If
            If DefaultLine.Length > 2 AndAlso DefaultLine(2).Contains("Id=") Then
                Default2Id = True
            End If
            Dim IsFound As Boolean = False
            ' The third-field Id rule needs the key and both following fields to be equal as text.
            ' A profile line with fewer than three fields can never match such a template line.
            If Default2Id AndAlso ProfileFields.Length > 2 AndAlso DefaultLine(0) = ProfileFields(0) AndAlso DefaultLine(1) = ProfileFields(1) AndAlso DefaultLine(2) = ProfileFields(2) Then
                IsFound = True
            ElseIf Not Default2Id AndAlso Default1Id Then
                If ProfileFields.Length > 1 AndAlso DefaultLine(0) = ProfileFields(0) Then
                    ' All non-digits are removed from both second fields and the results are
                    ' compared as integers. For example, "Id=5" and "Id=05" both reduce to digit
                    ' strings that CInt turns into 5, so they match even though the text differs.
                    Dim SDefault As String = Regex.Replace(DefaultLine(1), "[^0-9]", String.Empty)
                    Dim SProfile As String = Regex.Replace(ProfileFields(1), "[^0-9]", String.Empty)
                    ' A field with no digits becomes an empty string and fails IsNumeric, so that
                    ' line is treated as not matching instead of calling CInt on it.
                    If IsNumeric(SDefault) AndAlso IsNumeric(SProfile) Then
                        If CInt(SDefault) = CInt(SProfile) Then
                            IsFound = True
                        End If
                    End If
                End If
            ElseIf Not Default2Id AndAlso Not Default1Id AndAlso DefaultLine(0) = ProfileFields(0) Then
                IsFound = True
            End If

            ' Only positions present in both lines are copied. Extra profile fields past the
            ' template's length are dropped, and template fields past the profile's length keep
            ' their defaults.
            If IsFound Then
                For j = 0 To DefaultLine.Length - 1
                    If j < ProfileFields.Length Then
                        If ProfileFields(j).Trim <> String.Empty OrElse ProfileFields(0) = "OwnerInfo" Then
                            DefaultLine(j) = ProfileFields(j)
                        End If
                    End If
                Next

                ' The caller's list element is replaced with the rebuilt line, which is how the
                ' merge result reaches the caller.
                TempDefaultList(i) = String.Join(vbTab, DefaultLine)

                ' The search stops after the first match, so when several template lines match,
                ' only the earliest one is updated.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the tab pages, controls and grid columns for the current _RadioType. Because everything
    ''' model-dependent is reset first, each branch below only turns things on, and a model not
    ''' listed in any branch keeps the fully reduced layout.
    ''' </summary>
    Private Sub SetScannerSpecifics()
        ' These four pages are added back by model below. Removing them first keeps a repeated
        ' call from inserting a page that is already present.
        tabControl1.TabPages.Remove(tabPage_WX)
        tabControl1.TabPages.Remove(tabPage_Waterfall)
        tabControl1.TabPages.Remove(tabPage_WF_Custom)
        tabControl1.TabPages.Remove(tabPage_DisplayCustomizer)

        ' This baseline hides each optional label and its combo box together. Each branch shows
        ' the same pairs again, so a label is never left without its combo box.
        Label25_.Visible = False
        comboBox_SrchClo_R836Filter.Visible = False
        label48.Visible = False

        ComboBox_UpsideDown.Visible = False

        label50.Visible = False

        ComboBox_3LinrMode.Visible = False

        Label18.Visible = False

        comboBox_Disp_BWC_mode.Visible = False

        label54.Visible = False

        ComboBox_LightTimer.Visible = False

        Label62.Visible = False

        comboBox_SiteNac.Visible = False

        Label44.Visible = False

        comboBox_GlobalAutoFilter.Visible = False

        Label30.Visible = False

        combo_AudioOffTime.Visible = False

        label45.Visible = False

        ComboBox_KeyLock.Visible = False

        label43.Visible = False

        ComboBox_SrchCloAAgc.Visible = False

        label47.Visible = False

        ComboBox_SrchCloDAgc.Visible = False

        label58.Visible = False

        ComboBox_SrchCloP25TresholMode.Visible = False

        label59.Visible = False

        ComboBox_SrchCloP25Treshold.Visible = False

        label16.Visible = False

        ComboBox_LcdContrast.Visible = False

        label49.Visible = False

        ComboBox_DisplayMode.Visible = False

        ' Columns are looked up by name, so these strings must match the column names used in
        ' DGV_CustomSearch and DGV_ToneOut.
        DGV_CustomSearch.Columns("HoldTime").Visible = False

        DGV_CustomSearch.Columns("AnalogAGC").Visible = False

        DGV_CustomSearch.Columns("DigitalAGC").Visible = False

        DGV_CustomSearch.Columns("DigitalThresholdMode").Visible = False

        DGV_CustomSearch.Columns("DigitalThresholdLevel").Visible = False

        DGV_ToneOut.Columns("AnalogAGC").Visible = False

        label36.Visible = False

        ComboBox_WxAAgc.Visible = False

        ' groupBox16 and DmGroupBox1 are disabled rather than hidden, so their contents stay on
        ' screen but cannot be edited on models that do not enable them.
        groupBox16.Enabled = False

        label27.Visible = False

        SummerTime_ComboBox.Visible = False

        label19.Visible = False

        comboBox_KeyBacklight.Visible = False

        label23.Visible = False

        comboBox_FlashBacklight.Visible = False

        label_ExPower.Visible = False

        comboBox_ExternalBacklight.Visible = False

        groupBox19.Visible = False

        groupBox21.Visible = False

        groupBox_Dimmers.Visible = False
        DmGroupBox1.Enabled = False

        GpsFunction_ComboBox.Visible = False

        DmLabel4.Visible = False

        ' BCD436HP turns on the weather tab and the search/close AGC and P25 threshold settings.
        ' It also shows LCD contrast, display mode, key lock, light timer, the extra grid columns,
        ' weather AGC, the summer time setting and groups 19 and 21.
        If _RadioType = RadioType.BCD436HP Then


            ' The weather page is always inserted at index 7 of the tab strip, after the four
            ' optional pages have been removed.
            tabControl1.TabPages.Insert(7, tabPage_WX)

            label43.Visible = True

            ComboBox_SrchCloAAgc.Visible = True

            label47.Visible = True

            ComboBox_SrchCloDAgc.Visible = True

            label58.Visible = True

            ComboBox_SrchCloP25TresholMode.Visible = True

            label59.Visible = True

            ComboBox_SrchCloP25Treshold.Visible = True

            label16.Visible = True

            ComboBox_LcdContrast.Visible = True

            label49.Visible = True

            ComboBox_DisplayMode.Visible = True

            groupBox16.Enabled = True

            label45.Visible = True

            ComboBox_KeyLock.Visible = True

            label54.Visible = True

            ComboBox_LightTimer.Visible = True

            DGV_CustomSearch.Columns("HoldTime").Visible = True

            DGV_CustomSearch.Columns("AnalogAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdMode").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdLevel").Visible = True

            DGV_ToneOut.Columns("AnalogAGC").Visible = True

            label36.Visible = True

            ComboBox_WxAAgc.Visible = True

            label27.Visible = True

            SummerTime_ComboBox.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True

        ElseIf _RadioType = RadioType.BCD536HP Then


            tabControl1.TabPages.Insert(7, tabPage_WX)

            label43.Visible = True

            ComboBox_SrchCloAAgc.Visible = True

            label47.Visible = True

            ComboBox_SrchCloDAgc.Visible = True

            label58.Visible = True

            ComboBox_SrchCloP25TresholMode.Visible = True

            label59.Visible = True

            ComboBox_SrchCloP25Treshold.Visible = True

            label16.Visible = True

            ComboBox_LcdContrast.Visible = True

            label48.Visible = True

            ComboBox_UpsideDown.Visible = True

            label49.Visible = True

            ComboBox_DisplayMode.Visible = True

            label50.Visible = True

            ' label50 and ComboBox_3LinrMode are shared by two settings. Here they read "3 Line
            ' Mode" and sit at Top 229/226, while the SDS branches relabel them "Simple Mode" at
            ' 147/144. The label always sits 3 pixels below its combo box.
            label50.Text = "3 Line Mode"

            label50.Top = 229

            ComboBox_3LinrMode.Visible = True

            ComboBox_3LinrMode.Top = 226

            DGV_CustomSearch.Columns("HoldTime").Visible = True

            DGV_CustomSearch.Columns("AnalogAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdMode").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdLevel").Visible = True

            DGV_ToneOut.Columns("AnalogAGC").Visible = True

            label36.Visible = True

            ComboBox_WxAAgc.Visible = True

            label27.Visible = True

            SummerTime_ComboBox.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True

        ElseIf _RadioType = RadioType.SDS100 Then
            tabControl1.TabPages.Insert(7, tabPage_WX)

            Label25_.Visible = True

            comboBox_SrchClo_R836Filter.Visible = True

            label50.Visible = True

            label50.Text = "Simple Mode"

            label50.Top = 147

            ComboBox_3LinrMode.Visible = True

            ComboBox_3LinrMode.Top = 144

            Label18.Visible = True

            ' Label18 and comboBox_Disp_BWC_mode are moved to Top 188/185 to sit below the
            ' relocated Simple Mode row, with the same 3-pixel offset.
            Label18.Top = 188

            comboBox_Disp_BWC_mode.Visible = True

            comboBox_Disp_BWC_mode.Top = 185

            Label62.Visible = True

            comboBox_SiteNac.Visible = True

            Label44.Visible = True

            comboBox_GlobalAutoFilter.Visible = True

            groupBox16.Enabled = True


            ' Insertion order matters. The weather page was inserted at 7 first, so indices 9 and
            ' 10 count it. The display customizer index is read after both inserts, which places
            ' it just before the last page. For example, with 12 pages at that point it goes in at
            ' index 11.
            tabControl1.TabPages.Insert(9, tabPage_Waterfall)

            tabControl1.TabPages.Insert(10, tabPage_WF_Custom)

            tabControl1.TabPages.Insert(tabControl1.TabPages.Count - 1, tabPage_DisplayCustomizer)

            label27.Visible = True

            SummerTime_ComboBox.Visible = True

            label19.Visible = True

            comboBox_KeyBacklight.Visible = True

            label23.Visible = True

            comboBox_FlashBacklight.Visible = True

            label_ExPower.Visible = True

            comboBox_ExternalBacklight.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True

            DmGroupBox1.Enabled = True


        ElseIf _RadioType = RadioType.SDS150 Then

            tabControl1.TabPages.Insert(7, tabPage_WX)

            label50.Visible = True

            label50.Text = "Simple Mode"

            label50.Top = 147

            ComboBox_3LinrMode.Visible = True

            ComboBox_3LinrMode.Top = 144

            Label18.Visible = True

            Label18.Top = 188

            comboBox_Disp_BWC_mode.Visible = True

            comboBox_Disp_BWC_mode.Top = 185

            Label62.Visible = True

            comboBox_SiteNac.Visible = True


            groupBox16.Enabled = True

            tabControl1.TabPages.Insert(9, tabPage_Waterfall)

            tabControl1.TabPages.Insert(10, tabPage_WF_Custom)

            tabControl1.TabPages.Insert(tabControl1.TabPages.Count - 1, tabPage_DisplayCustomizer)

            label27.Visible = True

            SummerTime_ComboBox.Visible = True

            label19.Visible = True

            comboBox_KeyBacklight.Visible = True

            label23.Visible = True

            comboBox_FlashBacklight.Visible = True

            label_ExPower.Visible = True

            comboBox_ExternalBacklight.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True

            DmGroupBox1.Enabled = True

            GpsFunction_ComboBox.Visible = True

            DmLabel4.Visible = True

        ElseIf _RadioType = RadioType.SDS200 Then

            tabControl1.TabPages.Insert(7, tabPage_WX)

            Label25_.Visible = True

            comboBox_SrchClo_R836Filter.Visible = True

            label50.Visible = True

            label50.Text = "Simple Mode"

            label50.Top = 147

            ComboBox_3LinrMode.Visible = True

            ComboBox_3LinrMode.Top = 144

            Label18.Visible = True

            Label18.Top = 188

            comboBox_Disp_BWC_mode.Visible = True

            comboBox_Disp_BWC_mode.Top = 185

            Label62.Visible = True

            comboBox_SiteNac.Visible = True

            Label44.Visible = True

            comboBox_GlobalAutoFilter.Visible = True

            Label30.Visible = True

            combo_AudioOffTime.Visible = True

            tabControl1.TabPages.Insert(9, tabPage_Waterfall)

            tabControl1.TabPages.Insert(10, tabPage_WF_Custom)

            tabControl1.TabPages.Insert(tabControl1.TabPages.Count - 1, tabPage_DisplayCustomizer)

            label27.Visible = True

            SummerTime_ComboBox.Visible = True

            label19.Visible = True

            comboBox_KeyBacklight.Visible = True

            label23.Visible = True

            comboBox_FlashBacklight.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True

            groupBox_Dimmers.Visible = True

        ElseIf _RadioType = RadioType.SDS100E Then

            tabControl1.TabPages.Insert(7, tabPage_WX)

            Label25_.Visible = True

            comboBox_SrchClo_R836Filter.Visible = True

            label50.Visible = True

            label50.Text = "Simple Mode"

            label50.Top = 147

            ComboBox_3LinrMode.Visible = True

            ComboBox_3LinrMode.Top = 144

            Label18.Visible = True

            Label18.Top = 188

            comboBox_Disp_BWC_mode.Visible = True

            comboBox_Disp_BWC_mode.Top = 185

            Label62.Visible = True

            comboBox_SiteNac.Visible = True

            Label44.Visible = True

            comboBox_GlobalAutoFilter.Visible = True


            groupBox16.Enabled = True

            tabControl1.TabPages.Insert(9, tabPage_Waterfall)

            tabControl1.TabPages.Insert(10, tabPage_WF_Custom)

            tabControl1.TabPages.Insert(tabControl1.TabPages.Count - 1, tabPage_DisplayCustomizer)

            label19.Visible = True

            comboBox_KeyBacklight.Visible = True

            label23.Visible = True

            comboBox_FlashBacklight.Visible = True

            label_ExPower.Visible = True

            comboBox_ExternalBacklight.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True
        ElseIf _RadioType = RadioType.SDS200E Then


            tabControl1.TabPages.Insert(7, tabPage_WX)

            Label25_.Visible = True

            comboBox_SrchClo_R836Filter.Visible = True

            label50.Visible = True

            label50.Text = "Simple Mode"

            label50.Top = 147

            ComboBox_3LinrMode.Visible = True

            ComboBox_3LinrMode.Top = 144

            Label18.Visible = True

            Label18.Top = 188

            comboBox_Disp_BWC_mode.Visible = True

            comboBox_Disp_BWC_mode.Top = 185

            Label62.Visible = True

            comboBox_SiteNac.Visible = True


            Label44.Visible = True

            comboBox_GlobalAutoFilter.Visible = True

            Label30.Visible = True

            combo_AudioOffTime.Visible = True

            tabControl1.TabPages.Insert(9, tabPage_Waterfall)

            tabControl1.TabPages.Insert(10, tabPage_WF_Custom)

            tabControl1.TabPages.Insert(tabControl1.TabPages.Count - 1, tabPage_DisplayCustomizer)

            label19.Visible = True

            comboBox_KeyBacklight.Visible = True

            label23.Visible = True

            comboBox_FlashBacklight.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True

            groupBox_Dimmers.Visible = True

        ElseIf _RadioType = RadioType.UBCD3600XLT Then


            label43.Visible = True

            ComboBox_SrchCloAAgc.Visible = True

            label47.Visible = True

            ComboBox_SrchCloDAgc.Visible = True

            label58.Visible = True

            ComboBox_SrchCloP25TresholMode.Visible = True

            label59.Visible = True

            ComboBox_SrchCloP25Treshold.Visible = True

            DGV_CustomSearch.Columns("HoldTime").Visible = True

            DGV_CustomSearch.Columns("AnalogAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdMode").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdLevel").Visible = True

            DGV_ToneOut.Columns("AnalogAGC").Visible = True

            label16.Visible = True

            ComboBox_LcdContrast.Visible = True

            label49.Visible = True

            ComboBox_DisplayMode.Visible = True

            label54.Visible = True

            ComboBox_LightTimer.Visible = True

            groupBox16.Enabled = True

            label45.Visible = True

            ComboBox_KeyLock.Visible = True


        ElseIf _RadioType = RadioType.UBCD436PT Then

            tabControl1.TabPages.Insert(7, tabPage_WX)

            label43.Visible = True

            ComboBox_SrchCloAAgc.Visible = True

            label47.Visible = True

            ComboBox_SrchCloDAgc.Visible = True

            label58.Visible = True

            ComboBox_SrchCloP25TresholMode.Visible = True

            label59.Visible = True

            ComboBox_SrchCloP25Treshold.Visible = True

            label16.Visible = True

            ComboBox_LcdContrast.Visible = True

            label49.Visible = True

            ComboBox_DisplayMode.Visible = True

            groupBox16.Enabled = True

            label45.Visible = True

            ComboBox_KeyLock.Visible = True

            label54.Visible = True

            ComboBox_LightTimer.Visible = True

            DGV_CustomSearch.Columns("HoldTime").Visible = True

            DGV_CustomSearch.Columns("AnalogAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdMode").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdLevel").Visible = True

            DGV_ToneOut.Columns("AnalogAGC").Visible = True

            label36.Visible = True

            ComboBox_WxAAgc.Visible = True


            groupBox19.Visible = True

            groupBox21.Visible = True

        ElseIf _RadioType = RadioType.UBCD536PT Then


            tabControl1.TabPages.Insert(7, tabPage_WX)

            label43.Visible = True

            ComboBox_SrchCloAAgc.Visible = True

            label47.Visible = True

            ComboBox_SrchCloDAgc.Visible = True

            label58.Visible = True

            ComboBox_SrchCloP25TresholMode.Visible = True

            label59.Visible = True

            ComboBox_SrchCloP25Treshold.Visible = True

            label16.Visible = True

            ComboBox_LcdContrast.Visible = True

            label48.Visible = True

            ComboBox_UpsideDown.Visible = True

            label49.Visible = True

            ComboBox_DisplayMode.Visible = True

            label50.Visible = True

            label50.Text = "3 Line Mode"

            label50.Top = 229

            ComboBox_3LinrMode.Visible = True

            ComboBox_3LinrMode.Top = 226

            DGV_CustomSearch.Columns("HoldTime").Visible = True

            DGV_CustomSearch.Columns("AnalogAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalAGC").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdMode").Visible = True

            DGV_CustomSearch.Columns("DigitalThresholdLevel").Visible = True

            DGV_ToneOut.Columns("AnalogAGC").Visible = True

            label36.Visible = True

            ComboBox_WxAAgc.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True

        ElseIf _RadioType = RadioType.USDS100 Then


            tabControl1.TabPages.Insert(7, tabPage_WX)

            Label25_.Visible = True

            comboBox_SrchClo_R836Filter.Visible = True

            label50.Visible = True

            label50.Text = "Simple Mode"

            label50.Top = 147

            ComboBox_3LinrMode.Visible = True

            ComboBox_3LinrMode.Top = 144

            Label18.Visible = True

            Label18.Top = 188

            comboBox_Disp_BWC_mode.Visible = True

            comboBox_Disp_BWC_mode.Top = 185

            Label62.Visible = True

            comboBox_SiteNac.Visible = True

            Label44.Visible = True

            comboBox_GlobalAutoFilter.Visible = True


            groupBox16.Enabled = True

            tabControl1.TabPages.Insert(9, tabPage_Waterfall)

            tabControl1.TabPages.Insert(10, tabPage_WF_Custom)

            tabControl1.TabPages.Insert(tabControl1.TabPages.Count - 1, tabPage_DisplayCustomizer)

            label19.Visible = True

            comboBox_KeyBacklight.Visible = True

            label23.Visible = True

            comboBox_FlashBacklight.Visible = True

            label_ExPower.Visible = True

            comboBox_ExternalBacklight.Visible = True

            groupBox19.Visible = True

            groupBox21.Visible = True
        End If


    End Sub

End Class
