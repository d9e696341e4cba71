' Fills the options dialog when it loads. It restores the last shown tab and builds a legend of
' %-codes. It then enables, disables or hides controls for the current Main._RadioType and copies
' each saved setting from Main into its control. The legend is collected in a StringBuilder, split
' into two halves and shown as side-by-side label pairs in three places. Folder paths, colour
' lists and hidden-column masks go into form-level Temp fields rather than straight into controls,
' and FormLoaded is set only at the very end. Option Compare Text makes the string = comparisons
' below case-insensitive, including the grid column name matching.
Option Compare Text

Imports System.Text
Imports ProScan1.Common_PS_RF
Imports ProScan1.General

Partial Public Class FrmOptions
    Inherits BaseForm

    ''' <summary>
    ''' Runs in one pass: it first shapes the form for the radio type, then loads saved values.
    ''' Because of that order, the per-radio items (the UID choices in ComboBox13 and ComboBox26)
    ''' already exist when their saved indexes are applied further down.
    ''' </summary>
    Private Sub FrmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Any statement that throws is skipped and execution moves to the next one. So a stored
        ' index outside a combo's range, or a list entry with fewer than two elements, affects
        ' only that one step, and the rest of the form still loads.
        On Error Resume Next

        SetFormIcon(Me)

        Dim s As String
        ' Collects the legend line by line. The order of the Append calls is the order the codes
        ' appear, first down the left column and then down the right one.
        Dim sb As New StringBuilder

        ' Reopens the tab that was selected last time, as stored in Main.OptionsSelectedIndex.
        TabControl1.SelectedIndex = Main.OptionsSelectedIndex

        ' Codes shared by every radio type, fourteen lines in all. Every Append in this method
        ' ends with vbNewLine, so the finished text always ends in a line break, and the split
        ' after the Select depends on that.
        sb.Append("%ST = Scanner Type" & vbNewLine)
        sb.Append("%DT = Date / Time" & vbNewLine)
        sb.Append("%D = Date" & vbNewLine)
        sb.Append("%TT = Time" & vbNewLine)
        sb.Append("%H = Hour (24)" & vbNewLine)
        sb.Append("%P = Port" & vbNewLine)
        sb.Append("%DD = Day" & vbNewLine)
        sb.Append("%M = Month (Number)" & vbNewLine)
        sb.Append("%MM = Month (Name)" & vbNewLine)
        sb.Append("%Y = Year (2 Digit)" & vbNewLine)
        sb.Append("%YY = Year (4 Digit)" & vbNewLine)

        ' The doubled ampersand shows as a single & because WinForms labels treat a lone & as a
        ' mnemonic prefix.
        sb.Append("%SC = Server && Client Status" & vbNewLine)
        sb.Append("%AF1 = Application Folder (Full)" & vbNewLine)
        sb.Append("%AF2 = Application Folder (Partial)" & vbNewLine)

        ' Each case covers a group of models and appends that group's own codes. A radio type
        ' matched by no case gets only the fourteen common lines and leaves every control as it
        ' was designed.
        Select Case Main._RadioType
            ' First group: the UID column selectors (ComboBox13 and ComboBox26) and GroupBox3 are
            ' hidden, GroupBox6 is disabled, and the PE startup option (DmCheckBox4) is greyed
            ' out. The legend uses the display-line codes %L1 and %L2 in place of system and
            ' channel names.
            Case Main.RadioType.BC250D, Main.RadioType.BC780XLT, Main.RadioType.BC796D,
            Main.RadioType.BC296D, Main.RadioType.BC785D
                CheckBox1.Text = "Load Database"

                DmCheckBox4.Enabled = False
                Label4.Visible = False
                ComboBox13.Visible = False
                Label48.Visible = False
                ComboBox26.Visible = False

                Label26.Text = "Example:  Scanner#1 - %ST - %L1 - %L2"

                GroupBox6.Enabled = False
                GroupBox3.Visible = False

                ' Only the BC780XLT in this group also loses the display font choice, ComboBox14,
                ' which is filled with monospaced fonts further down.
                If Main._RadioType = Main.RadioType.BC780XLT Then
                    Label14.Enabled = False
                    ComboBox14.Enabled = False
                End If

                ' ComboBox10 carries Main.KeyColor. The Label24 to ComboBox18 block after it holds
                ' the four band-scope colours (squelch, text, fore and back), which are loaded
                ' further down.
                Label18.Enabled = False
                ComboBox10.Enabled = False

                Label24.Enabled = False
                Label9.Enabled = False
                ComboBox17.Enabled = False
                Label22.Enabled = False
                ComboBox19.Enabled = False
                Label11.Enabled = False
                ComboBox16.Enabled = False
                Label12.Enabled = False
                ComboBox18.Enabled = False

                ' CheckBox25 and ComboBox23 carry ChangeCCLoad and ChangeCCExit, CheckBox38
                ' carries UpdateScannerClock, ComboBox22 carries DisplayColors and ComboBox20
                ' carries MuteCharacteristics.
                CheckBox25.Enabled = False
                Label31.Enabled = False
                ComboBox23.Enabled = False

                CheckBox38.Enabled = False
                Button7.Enabled = False

                Label30.Enabled = False
                ComboBox22.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False

                Label32.Enabled = False
                ComboBox20.Enabled = False

                ' The alert-light and service-code colour controls are greyed out: ComboBox30,
                ' DmComboBox1, the ComboBox33 alert list, the ComboBox24 service-code list and the
                ' ComboBox29 colour picker.
                Label34.Enabled = False
                ComboBox30.Enabled = False
                DmLabel3.Enabled = False
                DmComboBox1.Enabled = False
                Label74.Enabled = False
                ComboBox33.Enabled = False
                Label75.Enabled = False
                ComboBox34.Enabled = False
                Label60.Enabled = False
                ComboBox24.Enabled = False
                Label53.Enabled = False
                ComboBox29.Enabled = False

                ' This group's codes leave out %S, %G and %C, which matches the example text set
                ' on Label26 above.
                sb.Append("%L1 = Line 1" & vbNewLine)
                sb.Append("%L2 = Line 2" & vbNewLine)
                sb.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                sb.Append("%F = Frequency" & vbNewLine)
                sb.Append("%T = Tone" & vbNewLine)

                sb.Append("%TG = Talk Group ID" & vbNewLine)
                sb.Append("%MD = Modulation" & vbNewLine)
                sb.Append("%R = RSSI" & vbNewLine)

                ' The second legend column is hidden for this group, although its text, size and
                ' position are still computed after the Select.
                Label54.Visible = False
                Label55.Visible = False
                Label56.Visible = False

                ' The waterfall settings loaded near the end (ComboBox39 to ComboBox44, CheckBox9,
                ' CheckBox19) are disabled. The same block appears in every group except the SDS
                ' group.
                Label77.Enabled = False
                Label82.Enabled = False
                ComboBox43.Enabled = False
                Label79.Enabled = False
                ComboBox40.Enabled = False
                Label176.Enabled = False
                ComboBox39.Enabled = False
                CheckBox9.Enabled = False
                CheckBox19.Enabled = False
                Label80.Enabled = False
                ComboBox44.Enabled = False
                Label81.Enabled = False
                ComboBox41.Enabled = False
                Label78.Enabled = False
                ComboBox42.Enabled = False

            ' Unlike the first group, GroupBox3, the key colour and the band-scope colours stay as
            ' designed, and the emulate-fonts option (CheckBox5) is disabled. The legend lists
            ' system or site, group and channel, plus the tone-out codes %TA and %TB.
            Case Main.RadioType.BCT15, Main.RadioType.BCD396T, Main.RadioType.BCD996T
                CheckBox1.Text = "Load Database"

                DmCheckBox4.Enabled = False
                Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"

                GroupBox6.Enabled = False

                Label4.Visible = False
                ComboBox13.Visible = False
                Label48.Visible = False
                ComboBox26.Visible = False

                CheckBox5.Enabled = False

                CheckBox25.Enabled = False
                Label31.Enabled = False
                ComboBox23.Enabled = False

                CheckBox38.Enabled = False
                Button7.Enabled = False

                Label30.Enabled = False
                ComboBox22.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False

                Label32.Enabled = False
                ComboBox20.Enabled = False

                Label34.Enabled = False
                ComboBox30.Enabled = False
                DmLabel3.Enabled = False
                DmComboBox1.Enabled = False
                Label74.Enabled = False
                ComboBox33.Enabled = False
                Label75.Enabled = False
                ComboBox34.Enabled = False
                Label60.Enabled = False
                ComboBox24.Enabled = False
                Label53.Enabled = False
                ComboBox29.Enabled = False

                ' This long entry is later broken in two by the Replace after the Select, and that
                ' extra line counts toward the column split.
                sb.Append("%S = System Name conventional systems / Site Name trunking systems" & vbNewLine)
                sb.Append("%G = Group Name" & vbNewLine)
                sb.Append("%C = Channel Name" & vbNewLine)
                sb.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                sb.Append("%F = Frequency" & vbNewLine)
                sb.Append("%T = Tone" & vbNewLine)

                sb.Append("%TG = Talk Group ID" & vbNewLine)
                sb.Append("%MD = Modulation" & vbNewLine)
                sb.Append("%R = RSSI" & vbNewLine)
                sb.Append("%TA = Tone-Out A" & vbNewLine)
                sb.Append("%TB = Tone-Out B" & vbNewLine)

                Label54.Visible = False
                Label55.Visible = False
                Label56.Visible = False

                Label77.Enabled = False
                Label82.Enabled = False
                ComboBox43.Enabled = False
                Label79.Enabled = False
                ComboBox40.Enabled = False
                Label176.Enabled = False
                ComboBox39.Enabled = False
                CheckBox9.Enabled = False
                CheckBox19.Enabled = False
                Label80.Enabled = False
                ComboBox44.Enabled = False
                Label81.Enabled = False
                ComboBox41.Enabled = False
                Label78.Enabled = False
                ComboBox42.Enabled = False

            ' Matches the BCT15 group exactly, except that the band-scope colour block (Label24 to
            ' ComboBox18) is also disabled.
            Case Main.RadioType.BR330T
                CheckBox1.Text = "Load Database"

                DmCheckBox4.Enabled = False
                Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"

                GroupBox6.Enabled = False

                Label4.Visible = False
                ComboBox13.Visible = False
                Label48.Visible = False
                ComboBox26.Visible = False

                CheckBox5.Enabled = False

                Label24.Enabled = False
                Label9.Enabled = False
                ComboBox17.Enabled = False
                Label22.Enabled = False
                ComboBox19.Enabled = False
                Label11.Enabled = False
                ComboBox16.Enabled = False
                Label12.Enabled = False
                ComboBox18.Enabled = False

                CheckBox25.Enabled = False
                Label31.Enabled = False
                ComboBox23.Enabled = False

                CheckBox38.Enabled = False
                Button7.Enabled = False

                Label30.Enabled = False
                ComboBox22.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False

                Label32.Enabled = False
                ComboBox20.Enabled = False

                Label34.Enabled = False
                ComboBox30.Enabled = False
                DmLabel3.Enabled = False
                DmComboBox1.Enabled = False
                Label74.Enabled = False
                ComboBox33.Enabled = False
                Label75.Enabled = False
                ComboBox34.Enabled = False

                Label60.Enabled = False
                ComboBox24.Enabled = False
                Label53.Enabled = False
                ComboBox29.Enabled = False

                sb.Append("%S = System Name conventional systems / Site Name trunking systems" & vbNewLine)
                sb.Append("%G = Group Name" & vbNewLine)
                sb.Append("%C = Channel Name" & vbNewLine)
                sb.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                sb.Append("%F = Frequency" & vbNewLine)
                sb.Append("%T = Tone" & vbNewLine)

                sb.Append("%TG = Talk Group ID" & vbNewLine)
                sb.Append("%MD = Modulation" & vbNewLine)
                sb.Append("%R = RSSI" & vbNewLine)
                sb.Append("%TA = Tone-Out A" & vbNewLine)
                sb.Append("%TB = Tone-Out B" & vbNewLine)

                Label54.Visible = False
                Label55.Visible = False
                Label56.Visible = False

                Label77.Enabled = False
                Label82.Enabled = False
                ComboBox43.Enabled = False
                Label79.Enabled = False
                ComboBox40.Enabled = False
                Label176.Enabled = False
                ComboBox39.Enabled = False
                CheckBox9.Enabled = False
                CheckBox19.Enabled = False
                Label80.Enabled = False
                ComboBox44.Enabled = False
                Label81.Enabled = False
                ComboBox41.Enabled = False
                Label78.Enabled = False
                ComboBox42.Enabled = False

            ' These models keep GroupBox6, the UID selectors and a visible second legend column,
            ' and they disable fewer settings. ComboBox13 and ComboBox26 get their first items
            ' only in this group and the next two, so for every other model those combos stay
            ' empty.
            Case Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2
                CheckBox1.Text = "Load Database"

                DmCheckBox4.Enabled = False
                Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"

                CheckBox5.Enabled = False

                CheckBox38.Enabled = False
                Button7.Enabled = False

                Label30.Enabled = False
                ComboBox22.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False

                Label32.Enabled = False
                ComboBox20.Enabled = False

                Label60.Enabled = False
                ComboBox24.Enabled = False
                Label53.Enabled = False
                ComboBox29.Enabled = False

                sb.Append("%S = System Name conventional systems / Site Name trunking systems" & vbNewLine)
                sb.Append("%G = Group Name" & vbNewLine)
                sb.Append("%C = Channel Name" & vbNewLine)
                sb.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                sb.Append("%F = Frequency" & vbNewLine)
                sb.Append("%T = Tone" & vbNewLine)

                sb.Append("%TG = Talk Group ID" & vbNewLine)
                sb.Append("%U1 = Unit ID Before Lookup" & vbNewLine)
                sb.Append("%U2 = Unit ID After Lookup" & vbNewLine)
                sb.Append("%MD = Modulation" & vbNewLine)
                sb.Append("%R = RSSI" & vbNewLine)
                sb.Append("%TA = Tone-Out A" & vbNewLine)
                sb.Append("%TB = Tone-Out B" & vbNewLine)
                sb.Append("%AC = Alert Color" & vbNewLine)

                ' Two choices, index 0 and 1. A saved index of 2, which is valid for the
                ' three-choice models below, is out of range here and falls back to 0 further
                ' down.
                ComboBox13.Items.AddRange(New Object() {"UID Before Lookup", "UID After Lookup"})
                ComboBox26.Items.AddRange(New Object() {"UID Before Lookup", "UID After Lookup"})

                Label77.Enabled = False
                Label82.Enabled = False
                ComboBox43.Enabled = False
                Label79.Enabled = False
                ComboBox40.Enabled = False
                Label176.Enabled = False
                ComboBox39.Enabled = False
                CheckBox9.Enabled = False
                CheckBox19.Enabled = False
                Label80.Enabled = False
                ComboBox44.Enabled = False
                Label81.Enabled = False
                ComboBox41.Enabled = False
                Label78.Enabled = False
                ComboBox42.Enabled = False

            ' These models relabel CheckBox1 for favourites and, unlike the earlier groups, leave
            ' DmCheckBox4 enabled. The band-scope block, the ChangeCC options and the
            ' display-colour controls are disabled.
            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT
                CheckBox1.Text = "Load Database Favorites"

                Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"

                CheckBox5.Enabled = False

                Label24.Enabled = False
                Label9.Enabled = False
                ComboBox17.Enabled = False
                Label22.Enabled = False
                ComboBox19.Enabled = False
                Label11.Enabled = False
                ComboBox16.Enabled = False
                Label12.Enabled = False
                ComboBox18.Enabled = False

                CheckBox25.Enabled = False
                Label31.Enabled = False
                ComboBox23.Enabled = False

                ' Within this group, only the BCD536HP and UBCD536PT keep the mute setting
                ' (ComboBox20) enabled.
                If Main._RadioType = Main.RadioType.BCD436HP OrElse Main._RadioType = Main.RadioType.UBCD3600XLT OrElse Main._RadioType = Main.RadioType.UBCD436PT Then
                    Label32.Enabled = False
                    ComboBox20.Enabled = False
                End If

                Label30.Enabled = False
                ComboBox22.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False

                ' %S and %SI are separate codes here, so the long system-or-site entry is absent
                ' and the Replace after the Select changes nothing.
                sb.Append("%FA = Favorite Name" & vbNewLine)
                sb.Append("%S = System Name" & vbNewLine)
                sb.Append("%SI = Site Name" & vbNewLine)
                sb.Append("%DE = Department Name" & vbNewLine)
                sb.Append("%C = Channel Name" & vbNewLine)
                sb.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                sb.Append("%F = Frequency" & vbNewLine)
                sb.Append("%T = Tone" & vbNewLine)
                sb.Append("%TG = Talk Group ID" & vbNewLine)
                sb.Append("%U1 = Unit ID Before Lookup" & vbNewLine)
                sb.Append("%U2 = Unit ID After Lookup" & vbNewLine)
                sb.Append("%U3 = Unit ID #" & vbNewLine)
                sb.Append("%MD = Modulation" & vbNewLine)
                sb.Append("%R = RSSI" & vbNewLine)
                sb.Append("%TA = Tone-Out A" & vbNewLine)
                sb.Append("%TB = Tone-Out B" & vbNewLine)
                sb.Append("%AC = Alert Color" & vbNewLine)
                sb.Append("%ST1 = Service Type" & vbNewLine)
                sb.Append("%STC = Service Type Color" & vbNewLine)

                ' Three UID choices, so saved indexes 0 to 2 are all valid for these models.
                ComboBox13.Items.AddRange(New Object() {"UID Before Lookup", "UID After Lookup", "UID #"})
                ComboBox26.Items.AddRange(New Object() {"UID Before Lookup", "UID After Lookup", "UID #"})

                Label77.Enabled = False
                Label82.Enabled = False
                ComboBox43.Enabled = False
                Label79.Enabled = False
                ComboBox40.Enabled = False
                Label176.Enabled = False
                ComboBox39.Enabled = False
                CheckBox9.Enabled = False
                CheckBox19.Enabled = False
                Label80.Enabled = False
                ComboBox44.Enabled = False
                Label81.Enabled = False
                ComboBox41.Enabled = False
                Label78.Enabled = False
                ComboBox42.Enabled = False

            ' Same as the HP group, except that the display-colour controls (ComboBox22, Button8,
            ' Button9) and the waterfall settings stay enabled.
            Case Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.USDS100
                CheckBox1.Text = "Load Database Favorites"

                Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"

                CheckBox5.Enabled = False

                Label24.Enabled = False
                Label9.Enabled = False
                ComboBox17.Enabled = False
                Label22.Enabled = False
                ComboBox19.Enabled = False
                Label11.Enabled = False
                ComboBox16.Enabled = False
                Label12.Enabled = False
                ComboBox18.Enabled = False

                CheckBox25.Enabled = False
                Label31.Enabled = False
                ComboBox23.Enabled = False

                ' Within this group, the SDS200, SDS200E and USDS100 keep ComboBox20 enabled.
                If Main._RadioType = Main.RadioType.SDS100 OrElse Main._RadioType = Main.RadioType.SDS150 OrElse Main._RadioType = Main.RadioType.SDS100E Then
                    Label32.Enabled = False
                    ComboBox20.Enabled = False
                End If

                sb.Append("%FA = Favorite Name" & vbNewLine)
                sb.Append("%S = System Name" & vbNewLine)
                sb.Append("%SI = Site Name" & vbNewLine)
                sb.Append("%DE = Department Name" & vbNewLine)
                sb.Append("%C = Channel Name" & vbNewLine)
                sb.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                sb.Append("%F = Frequency" & vbNewLine)
                sb.Append("%T = Tone" & vbNewLine)
                sb.Append("%TG = Talk Group ID" & vbNewLine)
                sb.Append("%U1 = Unit ID Before Lookup" & vbNewLine)
                sb.Append("%U2 = Unit ID After Lookup" & vbNewLine)
                sb.Append("%U3 = Unit ID #" & vbNewLine)
                sb.Append("%MD = Modulation" & vbNewLine)
                sb.Append("%R = RSSI" & vbNewLine)
                sb.Append("%TA = Tone-Out A" & vbNewLine)
                sb.Append("%TB = Tone-Out B" & vbNewLine)
                sb.Append("%AC = Alert Color" & vbNewLine)
                sb.Append("%ST1 = Service Type" & vbNewLine)
                sb.Append("%STC = Service Type Color" & vbNewLine)

                ComboBox13.Items.AddRange(New Object() {"UID Before Lookup", "UID After Lookup", "UID #"})
                ComboBox26.Items.AddRange(New Object() {"UID Before Lookup", "UID After Lookup", "UID #"})

            ' The UID selectors are disabled here instead of hidden. They also receive no items,
            ' so they stay empty.
            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                CheckBox1.Text = "Load Database"

                DmCheckBox4.Enabled = False
                Label4.Enabled = False
                ComboBox13.Enabled = False
                Label48.Enabled = False
                ComboBox26.Enabled = False

                GroupBox6.Enabled = False

                Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"

                CheckBox5.Enabled = False

                CheckBox25.Enabled = False
                Label31.Enabled = False
                ComboBox23.Enabled = False

                CheckBox38.Enabled = False
                Button7.Enabled = False

                Label30.Enabled = False
                ComboBox22.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False

                Label32.Enabled = False
                ComboBox20.Enabled = False

                Label34.Enabled = False
                ComboBox30.Enabled = False
                DmLabel3.Enabled = False
                DmComboBox1.Enabled = False
                Label74.Enabled = False
                ComboBox33.Enabled = False
                Label75.Enabled = False
                ComboBox34.Enabled = False

                Label60.Enabled = False
                ComboBox24.Enabled = False
                Label53.Enabled = False
                ComboBox29.Enabled = False

                Label77.Enabled = False
                Label82.Enabled = False
                ComboBox43.Enabled = False
                Label79.Enabled = False
                ComboBox40.Enabled = False
                Label176.Enabled = False
                ComboBox39.Enabled = False
                CheckBox9.Enabled = False
                CheckBox19.Enabled = False
                Label80.Enabled = False
                ComboBox44.Enabled = False
                Label81.Enabled = False
                ComboBox41.Enabled = False
                Label78.Enabled = False
                ComboBox42.Enabled = False

                sb.Append("%S = System Name" & vbNewLine)
                sb.Append("%C = Channel Name" & vbNewLine)
                sb.Append("%F = Frequency" & vbNewLine)
                sb.Append("%T = Tone" & vbNewLine)
                sb.Append("%MD = Modulation" & vbNewLine)
                sb.Append("%R = RSSI" & vbNewLine)
                ' Appends an empty line, giving 21 lines in all. The split then yields 22
                ' elements: 20 texts, this blank and the trailing empty one. That gives 12 lines
                ' in the first column and 9 in the second, with this blank as the last one.
                sb.Append("" & vbNewLine)

            ' Like the BC125AT group, but the legend adds %B (bank name) and the tone-out codes,
            ' matching the example placed on Label26.
            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                CheckBox1.Text = "Load Database"

                DmCheckBox4.Enabled = False
                Label4.Enabled = False
                ComboBox13.Enabled = False
                Label48.Enabled = False
                ComboBox26.Enabled = False

                GroupBox6.Enabled = False

                Label26.Text = "Example:  Scanner#1 - %ST - %S - %B - %C"

                CheckBox5.Enabled = False

                CheckBox25.Enabled = False
                Label31.Enabled = False
                ComboBox23.Enabled = False

                CheckBox38.Enabled = False
                Button7.Enabled = False

                Label30.Enabled = False
                ComboBox22.Enabled = False
                Button8.Enabled = False
                Button9.Enabled = False

                Label32.Enabled = False
                ComboBox20.Enabled = False

                Label34.Enabled = False
                ComboBox30.Enabled = False
                DmLabel3.Enabled = False
                DmComboBox1.Enabled = False
                Label74.Enabled = False
                ComboBox33.Enabled = False
                Label75.Enabled = False
                ComboBox34.Enabled = False

                Label60.Enabled = False
                ComboBox24.Enabled = False
                Label53.Enabled = False
                ComboBox29.Enabled = False

                Label77.Enabled = False
                Label82.Enabled = False
                ComboBox43.Enabled = False
                Label79.Enabled = False
                ComboBox40.Enabled = False
                Label176.Enabled = False
                ComboBox39.Enabled = False
                CheckBox9.Enabled = False
                CheckBox19.Enabled = False
                Label80.Enabled = False
                ComboBox44.Enabled = False
                Label81.Enabled = False
                ComboBox41.Enabled = False
                Label78.Enabled = False
                ComboBox42.Enabled = False

                sb.Append("%S = System Name" & vbNewLine)
                sb.Append("%B = Bank Name" & vbNewLine)
                sb.Append("%C = Channel Name" & vbNewLine)
                sb.Append("%F = Frequency" & vbNewLine)
                sb.Append("%T = Tone" & vbNewLine)
                sb.Append("%MD = Modulation" & vbNewLine)
                sb.Append("%R = RSSI" & vbNewLine)
                sb.Append("%TA = Tone-Out A" & vbNewLine)
                sb.Append("%TB = Tone-Out B" & vbNewLine)

        End Select

        ' Breaks the system-or-site entry after "conventional" onto an indented second line. Only
        ' the BCT15, BR330T and BCT15X groups add that entry.
        Dim ss As String = sb.ToString().Replace("System Name conventional systems / Site Name trunking systems", "System Name conventional" & vbNewLine & "  systems / Site Name trunking systems")
        ' The last element is always an empty string because every line ends in vbNewLine. For
        ' example, the BCD160DN group gives 14 + 9 = 23 lines and 24 elements.
        Dim stringArray() As String = ss.Split({vbNewLine}, StringSplitOptions.None)
        ' CInt rounds halves to even. With 24 elements the split point is 12 + 1 = 13. The BCT15X
        ' group has 30 lines after the Replace, so 31 elements: CInt(15.5) is 16, giving 17, and
        ' the first column is the longer one.
        Dim delimiterPosition As Integer = CInt(stringArray.Length / 2) + 1
        ' Split the string into two parts
        Dim firstPart As String = String.Join(vbNewLine, stringArray, 0, delimiterPosition)
        ' Subtracting 1 drops the trailing empty element. With 24 elements the second part takes
        ' elements 13 through 22, ten lines, while the first part holds elements 0 through 12.
        Dim secondPart As String = String.Join(vbNewLine, stringArray, delimiterPosition, stringArray.Length - delimiterPosition - 1)

        ' The example text and the first column are repeated in three places: Label25 mirrors
        ' Label26, and Label21 and Label38 mirror Label16.
        Label25.Text = Label26.Text
        Label16.Text = firstPart
        Label21.Text = Label16.Text
        Label38.Text = Label16.Text

        ' AutoSize is turned off first so the explicit size sticks. The second column starts one
        ' pixel inside the first column's right edge, is 20 pixels narrower, and shares its top
        ' and height. For example, Left 10 and Width 200 give Left 209 and Width 180. Label16's
        ' bounds are read after its text is assigned.
        Label54.AutoSize = False
        Label54.Left = Label16.Left + Label16.Width - 1
        Label54.Width = Label16.Width - 20
        Label54.Top = Label16.Top
        Label54.Height = Label16.Height
        Label54.Text = secondPart

        ' Same placement, this time taken from Label21. Its text is copied from Label54 rather
        ' than recomputed.
        Label55.AutoSize = False
        Label55.Left = Label21.Left + Label21.Width - 1
        Label55.Width = Label21.Width - 20
        Label55.Top = Label21.Top
        Label55.Height = Label21.Height
        Label55.Text = Label54.Text

        Label56.AutoSize = False
        Label56.Left = Label38.Left + Label38.Width - 1
        Label56.Width = Label38.Width - 20
        Label56.Top = Label38.Top
        Label56.Height = Label38.Height
        Label56.Text = Label54.Text

        ' Label57 to Label59 are 5-pixel-wide strips starting 2 pixels left of each second column
        ' and inset 1 pixel at top and bottom. This places each one over the seam between its two
        ' columns.
        Label57.Left = Label54.Left - 2
        Label57.Width = 5
        Label57.Top = Label54.Top + 1
        Label57.Height = Label54.Height - 2

        Label58.Left = Label55.Left - 2
        Label58.Width = 5
        Label58.Top = Label55.Top + 1
        Label58.Height = Label55.Height - 2

        Label59.Left = Label56.Left - 2
        Label59.Width = 5
        Label59.Top = Label56.Top + 1
        Label59.Height = Label56.Height - 2

        ' From here on, each saved setting in Main is copied into its control. All of these
        ' assignments happen while FormLoaded is still not set.
        CheckBox1.Checked = Main.LoadDBStartUp

        DmCheckBox4.Checked = Main.LoadPEStartUp

        CheckBox2.Checked = Main.LoadHisStartUp

        CheckBox4.Checked = Main.LoadRecStartUp

        CheckBox6.Checked = Main.CheckNewerVersion

        CheckBox27.Checked = Main.SCAutoStart

        CheckBox28.Checked = Main.WSAutoStart

        CheckBox29.Checked = Main.SOIP_S_AutoStart
        CheckBox30.Checked = Main.SOIP_C_AutoStart

        CheckBox35.Checked = Main.WaitInternetConnection

        CheckBox31.Checked = Main.CheckFontSetting

        ' A SelectedIndex assignment only works if the stored number lies within the combo's
        ' designer items. Otherwise the error is skipped and the combo keeps its current
        ' selection.
        ComboBox35.SelectedIndex = Main.MinimizeStartup

        ComboBox45.SelectedIndex = Main.DarkModeMode

        CheckBox5.Checked = Main.EmulateFonts_A

        TextBox3.Text = Main.CaptionCustomFormat

        CheckBox12.Checked = Main.HistoryLogToFile
        CheckBox16.Checked = Main.HistoryWaitForTone
        ComboBox36.Text = Main.HistorySecondsDelete

        CheckBox17.Checked = Main.RecorderWaitForTone
        ComboBox38.Text = Main.RecordSecondsDelete

        CheckBox13.Checked = Main.MilitaryTime

        CheckBox8.Checked = Main.MinimizeNotificationArea

        CheckBox11.Checked = Main.BypassScannerCheck

        DmCheckBox3.Checked = Main.BypassFrequencyCheck

        CheckBox14.Checked = Main.WriteChannelInfo

        CheckBox7.Checked = Main.RecordingAppendToTime

        CheckBox20.Checked = Main.WriteToneBegingRecording
        CheckBox39.Checked = Main.RecordingFilesDeleteRecycleBin

        CheckBox10.Checked = Main.AreYouSurePrompt

        CheckBox24.Checked = Main.DontShowClientsConnectedMessage

        ComboBox37.SelectedIndex = Main.WriteScannerDataToFile

        CheckBox32.Checked = Main.ShowPasswords

        CheckBox34.Checked = Main.ShowMuteIcon

        ComboBox12.SelectedIndex = Main.ShowControlsDisplayOnly

        CheckBox37.Checked = Main.MuteAllInstances
        CheckBox38.Checked = Main.UpdateScannerClock

        ComboBox32.SelectedIndex = Main.DBOpenExpandLevel

        ' The history folder, and the scroll-bar flag below, are seeded into form-level Temp
        ' fields rather than shown in a control here.
        TempHistoryFolder = Main.HistoryFolder

        ComboBox22.SelectedIndex = Main.DisplayColors

        ComboBox25.Text = Main.MonthDayYearFormat

        CheckBox40.Checked = Main.ShowScrollBars
        TempShowScrollBars = Main.ShowScrollBars

        Dim ss2() As String
        ' ComboBox1 is filled from Main.ColorList and then serves as the source for every other
        ' colour list. It must therefore be filled before the copy, and it never receives any of
        ' the special entries added below.
        For Each s In Main.ColorList
            Me.ComboBox1.Items.Add(s)
        Next

        ' ss2 is sized to the item count. With an empty ColorList the bounds are 0 To -1, which is
        ' an empty array, so every list below gets no colours.
        ReDim ss2(0 To ComboBox1.Items.Count - 1)
        ComboBox1.Items.CopyTo(ss2, 0)

        ' The same ss2 array is passed to each AddRange. Each combo adds the strings to its own
        ' item collection, so the later Insert calls on one combo leave the others unchanged.
        ComboBox2.Items.AddRange(ss2)

        ComboBox3.Items.AddRange(ss2)
        ComboBox4.Items.AddRange(ss2)
        ComboBox7.Items.AddRange(ss2)
        ComboBox10.Items.AddRange(ss2)
        ComboBox16.Items.AddRange(ss2)
        ComboBox17.Items.AddRange(ss2)
        ComboBox18.Items.AddRange(ss2)
        ComboBox19.Items.AddRange(ss2)
        ComboBox21.Items.AddRange(ss2)
        MyColorComboBox1.Items.AddRange(ss2)
        ComboBox41.Items.AddRange(ss2)
        ComboBox42.Items.AddRange(ss2)

        ' Insert(0) places each entry at the top, so the entries are written in reverse. ComboBox4
        ' ends up as Normal, Display Colors, Selected Icon, then the colours. ComboBox21 and
        ' MyColorComboBox1 end up as None, Same As Border, then the colours.
        ComboBox3.Items.Insert(0, "None")
        ComboBox4.Items.Insert(0, "Selected Icon")
        ComboBox4.Items.Insert(0, "Display Colors")
        ComboBox4.Items.Insert(0, "Normal")
        ComboBox21.Items.Insert(0, "Same As Border")
        ComboBox21.Items.Insert(0, "None")
        MyColorComboBox1.Items.Insert(0, "Same As Border")
        MyColorComboBox1.Items.Insert(0, "None")

        ' Color.ToString gives "Color [Red]" for a named colour, so stripping the wrapper leaves
        ' "Red", which matches a ColorList entry. An unnamed colour gives an "A=..., R=..., G=...,
        ' B=..." text that matches no item.
        ComboBox1.Text = Main.DisplayForeColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox2.Text = Main.DisplayBackColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox3.Text = Main.DisplayActiveBorderColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox21.Text = Main.DisplayActiveBackColor.ToString.Replace("Color [", "").Replace("]", "")
        MyColorComboBox1.Text = Main.DisplayActiveForeColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox7.Text = Main.AudioScopeColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox10.Text = Main.KeyColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox17.Text = Main.BandScopeSquelchColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox19.Text = Main.BandScopeTextColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox16.Text = Main.BandScopeForeColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox18.Text = Main.BandScopeBackColor.ToString.Replace("Color [", "").Replace("]", "")

        CheckBox25.Checked = Main.ChangeCCLoad
        ComboBox23.SelectedIndex = Main.ChangeCCExit

        ComboBox20.SelectedIndex = Main.MuteCharacteristics

        ' ComboBox9's items are added in code just before its saved index (0 to 2) is applied, so
        ' the index has items to refer to.
        ComboBox9.Items.AddRange(New Object() {"Off", "Mode 1", "Mode 2"})
        ComboBox9.SelectedIndex = Main.MouseWheelScroll

        ' The saved HistoryGridLoop string is applied through Text, so it has to read exactly like
        ' one of these items, for example "2 Days". ComboBox28 below works the same way for
        ' FTOGridLoop.
        ComboBox6.Items.AddRange(New Object() {"Off", "1 Hour", "2 Hours", "4 Hours", "6 Hours", "8 Hours", "12 Hours", "18 Hours", "1 Day", "2 Days", "3 Days", "4 Days", "5 Days", "6 Days", "7 Days", "8 Days", "9 Days", "10 Days", "11 Days", "12 Days", "13 Days", "14 Days", "15 Days", "16 Days", "17 Days", "18 Days", "19 Days", "20 Days", "21 Days", "22 Days", "23 Days", "24 Days", "25 Days", "26 Days", "27 Days", "28 Days", "29 Days", "30 Days"})
        ComboBox6.Text = Main.HistoryGridLoop

        CheckBox21.Checked = Main.HistoryAutoSort
        ' If the model added no UID items, this assignment throws and is skipped, and the next
        ' line sees Count 0 and leaves the combo empty. If an out-of-range index such as 2 meets a
        ' two-item list, SelectedIndex stays -1 and the fallback selects item 0.
        ComboBox13.SelectedIndex = Main.HistoryUIDColumn
        If ComboBox13.SelectedIndex = -1 AndAlso ComboBox13.Items.Count > 0 Then ComboBox13.SelectedIndex = 0

        ComboBox26.SelectedIndex = Main.RecordUIDColumn
        If ComboBox26.SelectedIndex = -1 AndAlso ComboBox26.Items.Count > 0 Then ComboBox26.SelectedIndex = 0

        CheckBox36.Checked = Main.RssiMeterBars

        CheckBox46.Checked = Main.DisableLoggingHistory
        CheckBox41.Checked = Main.ResetHitCounterHistory

        DmCheckBox2.Checked = Main.WebhookEnable
        DmTextBox1.Text = Main.WebhookURL

        CheckBox15.Checked = Main.HistoryGridLogToFile
        CheckBox49.Checked = Main.UIDGridLogToFile
        CheckBox50.Checked = Main.FTOGridLogToFile
        CheckBox51.Checked = Main.RecorderGridLogToFile

        ComboBox31.SelectedIndex = Main.ToFileDelimiter
        TextBox10.Text = Main.ToFileCustomDelimiter
        CheckBox54.Checked = Main.ToFileDontPadTrailingSpaces

        CheckBox3.Checked = Main.ResetHitCounterUID

        ComboBox28.Items.AddRange(New Object() {"Off", "1 Hour", "2 Hours", "4 Hours", "6 Hours", "8 Hours", "12 Hours", "18 Hours", "1 Day", "2 Days", "3 Days", "4 Days", "5 Days", "6 Days", "7 Days", "8 Days", "9 Days", "10 Days", "11 Days", "12 Days", "13 Days", "14 Days", "15 Days", "16 Days", "17 Days", "18 Days", "19 Days", "20 Days", "21 Days", "22 Days", "23 Days", "24 Days", "25 Days", "26 Days", "27 Days", "28 Days", "29 Days", "30 Days"})
        ComboBox28.Text = Main.FTOGridLoop
        CheckBox33.Checked = Main.FTOAutoSort

        CheckBox48.Checked = Main.DisableLoggingFTO

        CheckBox52.Checked = Main.ResetHitCounterFTO

        TextBox1.Text = Main.RecordingOrganize

        TempRecordingFolder = Main.RecordingFolder
        TextBox2.Text = Main.RecordCustomFormat

        TextBox11.Text = Main.RecordingUIDOrganize

        TempRecordingUIDFolder = Main.RecordingUIDFolder
        TextBox12.Text = Main.RecordUIDCustomFormat

        ' ComboBox5 lists 0 to 90 and ComboBox15 lists 0 to 23. Both are set to "0" before the
        ' saved value is parsed.
        Dim t As Integer = 0
        While t <= 90
            Me.ComboBox5.Items.Add(t)
            t = t + 1
        End While

        Dim h As Integer = 0
        While h <= 23
            ComboBox15.Items.Add(h)
            h = h + 1
        End While

        ComboBox5.Text = "0"
        ComboBox15.Text = "0"

        ' RecordGridLoop holds two numbers joined by a single colon, so " 3 : 12" becomes "3" and
        ' "12" after Trim. A value with no colon or more than one leaves both combos at "0". A
        ' part that IsNumericStr rejects leaves only its own combo at "0".
        Dim sa() As String
        sa = Main.RecordGridLoop.Split(":"c)
        If sa.Length = 2 Then
            sa(0) = sa(0).Trim
            sa(1) = sa(1).Trim
            If IsNumericStr(sa(0)) = True Then ComboBox5.Text = sa(0)
            If IsNumericStr(sa(1)) = True Then ComboBox15.Text = sa(1)
        End If

        CheckBox23.Checked = Main.RecordAutoSort

        ComboBox8.Items.AddRange(New Object() {"None", "1 Minute", "2 Minutes", "3 Minutes", "4 Minutes", "5 Minutes", "10 Minutes", "15 Minutes", "30 Minutes", "45 Minutes", "60 Minutes"})
        ComboBox8.Text = Main.RecordTime

        ComboBox11.Items.AddRange(New Object() {"Off", ".5 Second", "1 Second", "2 Seconds", "5 Seconds"})
        ComboBox11.Text = Main.PreRecordTime

        ComboBox4.Text = Main.IconType

        CheckBox26.Checked = Main.ShowActivityIcon

        ' Lists the monospaced font names and moves Lucida Console, if present, to the top.
        ' FindStringExact ignores case. The current display font is then selected by its name.
        ComboBox14.Items.AddRange(MonospacedFonts.GetNames.ToArray)
        Dim idx As Integer = ComboBox14.FindStringExact("Lucida Console")
        If idx > -1 Then
            ComboBox14.Items.RemoveAt(idx)
            ComboBox14.Items.Insert(0, "Lucida Console")
        End If
        ComboBox14.Text = Main.VirtualScanner1.Display1.SetFont

        FillActivityDisplay()

        ' The MP3 and WAV tag texts are filled in before the CheckBox43 handler is called below.
        TextBox4.Text = Main.RecTagMp3TIT2Tag
        TextBox5.Text = Main.RecTagMp3TPE1Tag
        TextBox6.Text = Main.RecTagMp3TPE2Tag
        CheckBox43.Checked = Main.RecTagMp3LyricsOn
        TextBox7.Text = Main.RecTagMp3LyricsTag
        CheckBox44.Checked = Main.RecTagMp3PrependElapsedTime
        CheckBox45.Checked = Main.RecTagMp3EachSecTime
        TextBox8.Text = Main.RecTagWavINAMTag
        TextBox9.Text = Main.RecTagWavIARTTag

        ' Calls the handler directly once, so whatever it derives from CheckBox43 matches the
        ' loaded value. Setting Checked raises CheckedChanged only when the value actually
        ' changes. Both arguments are Nothing, so the handler must not depend on sender or e.
        CheckBox43_CheckedChanged(Nothing, Nothing)

        ComboBox30.SelectedIndex = Main.UseAlertLightorServicesCodesBackColors
        DmComboBox1.SelectedIndex = Main.UseAlertLightorServicesCodesForeColors

        ' TempAlertColorsList is filled from Main.AlertColorsList, and each entry is read as a
        ' string array. Each combo item is a new two-element array built from the entry's first
        ' two values, not the entry itself.
        CopyList_String2Elements(Main.AlertColorsList, TempAlertColorsList)
        Dim ssa() As String
        For Each ssa In TempAlertColorsList
            ComboBox33.Items.Add(New String(1) {ssa(0), ssa(1)})
        Next
        ' Selects the first entry only when one exists, because SelectedIndex 0 on an empty list
        ' would throw.
        If ComboBox33.Items.Count > 0 Then ComboBox33.SelectedIndex = 0

        CopyList_String2Elements(Main.ServicesCodesColorsList, TempServicesCodesColorsList)
        Dim ssa2() As String
        For Each ssa2 In TempServicesCodesColorsList
            ComboBox24.Items.Add(New String(1) {ssa2(0), ssa2(1)})
        Next
        ' ComboBox29 offers "Original" ahead of the shared colour names, which come from the same
        ' ss2 array as the other colour lists.
        ComboBox29.Items.Add("Original")
        ComboBox29.Items.AddRange(ss2)
        If ComboBox24.Items.Count > 0 Then ComboBox24.SelectedIndex = 0

        CheckBox9.Checked = Main.WaterfallBar

        ComboBox39.SelectedIndex = Main.WaterfallTypeTest

        ComboBox40.SelectedIndex = Main.WaterfallColors
        ComboBox41.Text = Main.WaterfallLineColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox42.Text = Main.WaterfallPointerColor.ToString.Replace("Color [", "").Replace("]", "")
        ComboBox43.SelectedIndex = Main.WaterfallColorMode
        CheckBox19.Checked = Main.WaterfallDisplayColorChart
        ComboBox44.SelectedIndex = Main.WaterfallPointerMode

        DmCheckBox1.Checked = Main.RecorderUIDLoggingOnly

        ' TempHistoryHideColumns holds the history hide mask. The list shows each GridColumns item
        ' by its HeaderText.
        TempHistoryHideColumns = Main.HistoryHideColumns
        CheckedListBox1.DisplayMember = "HeaderText"

        ' The grid's columns are copied into a list so they can be ordered with
        ' DataGridViewColumnSort without changing the grid itself.
        Dim l As New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In Main.fMain.DataGridView6.Columns
            l.Add(c)
        Next

        l.Sort(New DataGridViewColumnSort)

        ' For each sorted column, every GridColumns entry with the same Name and
        ' ScannerTypeVisible set is added, so the list follows the sorted grid order. Names are
        ' compared case-insensitively under Option Compare Text. A column with no matching entry
        ' is left out, and duplicate names add duplicate items.
        For Each c As DataGridViewColumn In l
            For Each gc As GridColumns In Main.HistoryGridColumnsShow
                If c.Name = gc.Name Then
                    If gc.ScannerTypeVisible Then
                        CheckedListBox1.Items.Add(gc)
                        ' The hide value is combined with the entry's Count using And, and any
                        ' non-zero result checks the item just added. For example, 5 And 4 = 4
                        ' checks it, while 5 And 2 = 0 leaves it unchecked.
                        If ((TempHistoryHideColumns) And gc.Count) Then
                            CheckedListBox1.SetItemChecked(CheckedListBox1.Items.Count - 1, True)
                        End If
                    End If
                End If
            Next
        Next
        ' IntegralHeight is off so the height is exact: the item count times ItemHeight, plus 4.
        ' For example, 10 items of 15 pixels give 154, so every item fits in the box.
        CheckedListBox1.IntegralHeight = False
        CheckedListBox1.Height = (CheckedListBox1.Items.Count) * CheckedListBox1.ItemHeight + 4

        ' Same steps for the recorder grid (DataGridView9), with l replaced by a fresh list.
        TempRecorderHideColumns = Main.RecorderHideColumns
        CheckedListBox2.DisplayMember = "HeaderText"
        l = New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In Main.fMain.DataGridView9.Columns
            l.Add(c)
        Next

        l.Sort(New DataGridViewColumnSort)

        For Each c As DataGridViewColumn In l
            For Each gc As GridColumns In Main.RecorderGridColumnsShow
                If c.Name = gc.Name Then
                    If gc.ScannerTypeVisible Then
                        CheckedListBox2.Items.Add(gc)
                        If ((TempRecorderHideColumns) And gc.Count) Then
                            CheckedListBox2.SetItemChecked(CheckedListBox2.Items.Count - 1, True)
                        End If
                    End If
                End If
            Next
        Next
        CheckedListBox2.IntegralHeight = False
        CheckedListBox2.Height = (CheckedListBox2.Items.Count) * CheckedListBox2.ItemHeight + 4

        ' Same steps for the UID grid (DataGridView16), using TempUIDHideColumns as the mask.
        TempUIDHideColumns = Main.UIDHideColumns
        CheckedListBox3.DisplayMember = "HeaderText"
        l = New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In Main.fMain.DataGridView16.Columns
            l.Add(c)
        Next

        l.Sort(New DataGridViewColumnSort)

        For Each c As DataGridViewColumn In l
            For Each gc As GridColumns In Main.UIDGridColumnsShow
                If c.Name = gc.Name Then
                    If gc.ScannerTypeVisible Then
                        CheckedListBox3.Items.Add(gc)
                        If ((TempUIDHideColumns) And gc.Count) Then
                            CheckedListBox3.SetItemChecked(CheckedListBox3.Items.Count - 1, True)
                        End If
                    End If
                End If
            Next
        Next
        CheckedListBox3.IntegralHeight = False
        CheckedListBox3.Height = (CheckedListBox3.Items.Count) * CheckedListBox3.ItemHeight + 4

        ' Same steps for the FTO grid (DataGridView17), using TempFTOHideColumns as the mask.
        TempFTOHideColumns = Main.FTOHideColumns
        CheckedListBox4.DisplayMember = "HeaderText"
        l = New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In Main.fMain.DataGridView17.Columns
            l.Add(c)
        Next

        l.Sort(New DataGridViewColumnSort)

        For Each c As DataGridViewColumn In l
            For Each gc As GridColumns In Main.FTOGridColumnsShow
                If c.Name = gc.Name Then
                    If gc.ScannerTypeVisible Then
                        CheckedListBox4.Items.Add(gc)
                        If ((TempFTOHideColumns) And gc.Count) Then
                            CheckedListBox4.SetItemChecked(CheckedListBox4.Items.Count - 1, True)
                        End If
                    End If
                End If
            Next
        Next
        CheckedListBox4.IntegralHeight = False
        CheckedListBox4.Height = (CheckedListBox4.Items.Count) * CheckedListBox4.ItemHeight + 4

        DmCheckBox5.Checked = Main.DisplayDisableMouseClick
        DmCheckBox6.Checked = Main.DisplayDisableMouseDoubleClick
        DmCheckBox7.Checked = Main.DisplayDisableMouseWheel

        ' Set only after every control above holds its loaded value, so any code that reads
        ' FormLoaded sees it unset for the whole load.
        FormLoaded = True

        Main.fMain.Cursor = Cursors.Arrow

    End Sub

End Class
