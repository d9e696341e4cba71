' Loads Main's option values into the options dialog and writes the edited values back to Main and
' the options file. Which controls are shown or enabled, and which placeholder legend appears,
' depend on the scanner model in Main._RadioType. FrmOptions_Load fills every control and sets
' FormLoaded last. ApplyOptions runs for OK and Apply and does nothing until that flag is set, so
' loading must finish first. Folder choices stay in Temp fields while the dialog is open and reach
' Main only in ApplyOptions. Option Compare Text makes the string comparisons here ignore case,
' including the grid column name match.
Option Compare Text
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Web
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports ProScan1

Partial Public Class FrmOptions
    Inherits BaseForm

    ''' <summary>
    ''' The designer's controls exist only after InitializeComponent, and every step of
    ''' FrmOptions_Load writes to them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the dialog from Main in a fixed order: first the model-specific control states and
    ''' legend, then the two-column legend layout, the stored values, the lists built in code and
    ''' the four column-hiding lists, and last FormLoaded.
    ''' </summary>
    Private Sub FrmOptions_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With On Error Resume Next a failing statement is skipped and loading carries on. For
        ' example, a stored index outside a list's range makes that SelectedIndex assignment fail
        ' and leaves the list's selection as it was.
        On Error Resume Next
        SetFormIcon(Me)
        Dim SB As New StringBuilder
        ' Reopens on the tab that FormClosing or ApplyOptions stored.
        Me.TabControl1.SelectedIndex = Main.OptionsSelectedIndex
        ' These fourteen placeholders head the legend for every model, and each Case below appends
        ' the ones its models support. A model that no Case names gets only these and keeps every
        ' control enabled.
        SB.Append("%ST = Scanner Type" & vbNewLine)
        SB.Append("%DT = Date / Time" & vbNewLine)
        SB.Append("%D = Date" & vbNewLine)
        SB.Append("%TT = Time" & vbNewLine)
        SB.Append("%H = Hour (24)" & vbNewLine)
        SB.Append("%P = Port" & vbNewLine)
        SB.Append("%DD = Day" & vbNewLine)
        SB.Append("%M = Month (Number)" & vbNewLine)
        SB.Append("%MM = Month (Name)" & vbNewLine)
        SB.Append("%Y = Year (2 Digit)" & vbNewLine)
        SB.Append("%YY = Year (4 Digit)" & vbNewLine)
        ' The doubled ampersand stops a label from reading it as a mnemonic prefix, so it shows as
        ' a single &.
        SB.Append("%SC = Server && Client Status" & vbNewLine)
        SB.Append("%AF1 = Application Folder (Full)" & vbNewLine)
        SB.Append("%AF2 = Application Folder (Partial)" & vbNewLine)

        ' Each Case disables or hides the controls its model group does not use, sets the caption
        ' example in Label26 and appends that group's placeholders. The UID column lists get
        ' entries only in the groups that add them.
        Select Case Main._RadioType
            ' This group hides the UID column choices (Label4, ComboBox13, Label48, ComboBox26)
            ' rather than disabling them, and its legend names display lines instead of system,
            ' group and channel names.
            Case Main.RadioType.BC250D, Main.RadioType.BC296D, Main.RadioType.BC780XLT, Main.RadioType.BC785D, Main.RadioType.BC796D
                Me.CheckBox1.Text = "Load Database"
                Me.DmCheckBox4.Enabled = False
                Me.Label4.Visible = False
                Me.ComboBox13.Visible = False
                Me.Label48.Visible = False
                Me.ComboBox26.Visible = False
                Me.Label26.Text = "Example:  Scanner#1 - %ST - %L1 - %L2"
                ' Disabling a group box also disables every control inside it.
                Me.GroupBox6.Enabled = False
                Me.GroupBox3.Visible = False
                ' Only the BC780XLT in this group also loses the font choice in ComboBox14.
                If Main._RadioType = Main.RadioType.BC780XLT Then
                    Me.Label14.Enabled = False
                    Me.ComboBox14.Enabled = False
                End If
                Me.Label18.Enabled = False
                Me.ComboBox10.Enabled = False
                Me.Label24.Enabled = False
                Me.Label9.Enabled = False
                Me.ComboBox17.Enabled = False
                Me.Label22.Enabled = False
                Me.ComboBox19.Enabled = False
                Me.Label11.Enabled = False
                Me.ComboBox16.Enabled = False
                Me.Label12.Enabled = False
                Me.ComboBox18.Enabled = False
                Me.CheckBox25.Enabled = False
                Me.Label31.Enabled = False
                Me.ComboBox23.Enabled = False
                Me.CheckBox38.Enabled = False
                Me.Button7.Enabled = False
                Me.Label30.Enabled = False
                Me.ComboBox22.Enabled = False
                Me.Button8.Enabled = False
                Me.Button9.Enabled = False
                Me.Label32.Enabled = False
                Me.ComboBox20.Enabled = False
                Me.Label34.Enabled = False
                Me.ComboBox30.Enabled = False
                Me.DmLabel3.Enabled = False
                Me.DmComboBox1.Enabled = False
                Me.Label74.Enabled = False
                Me.ComboBox33.Enabled = False
                Me.Label75.Enabled = False
                Me.ComboBox34.Enabled = False
                Me.Label60.Enabled = False
                Me.ComboBox24.Enabled = False
                Me.Label53.Enabled = False
                Me.ComboBox29.Enabled = False
                SB.Append("%L1 = Line 1" & vbNewLine)
                SB.Append("%L2 = Line 2" & vbNewLine)
                SB.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                SB.Append("%F = Frequency" & vbNewLine)
                SB.Append("%T = Tone" & vbNewLine)
                SB.Append("%TG = Talk Group ID" & vbNewLine)
                SB.Append("%MD = Modulation" & vbNewLine)
                SB.Append("%R = RSSI" & vbNewLine)
                ' Label54 to Label56 hold the second half of the legend. Hiding them leaves only
                ' the first half of the split below visible for this group, although their text is
                ' still assigned.
                Me.Label54.Visible = False
                Me.Label55.Visible = False
                Me.Label56.Visible = False
                Me.Label77.Enabled = False
                Me.Label82.Enabled = False
                Me.ComboBox43.Enabled = False
                Me.Label79.Enabled = False
                Me.ComboBox40.Enabled = False
                Me.Label176.Enabled = False
                Me.ComboBox39.Enabled = False
                Me.CheckBox9.Enabled = False
                Me.CheckBox19.Enabled = False
                Me.Label80.Enabled = False
                Me.ComboBox44.Enabled = False
                Me.Label81.Enabled = False
                Me.ComboBox41.Enabled = False
                Me.Label78.Enabled = False
                Me.ComboBox42.Enabled = False
            ' Unlike the first group, these models keep the key colour and band scope colour lists
            ' enabled but lose CheckBox5. Their legend names system, group and channel and adds
            ' the tone-out placeholders.
            Case Main.RadioType.BCD396T, Main.RadioType.BCT15, Main.RadioType.BCD996T
                Me.CheckBox1.Text = "Load Database"
                Me.DmCheckBox4.Enabled = False
                Me.Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"
                Me.GroupBox6.Enabled = False
                Me.Label4.Visible = False
                Me.ComboBox13.Visible = False
                Me.Label48.Visible = False
                Me.ComboBox26.Visible = False
                Me.CheckBox5.Enabled = False
                Me.CheckBox25.Enabled = False
                Me.Label31.Enabled = False
                Me.ComboBox23.Enabled = False
                Me.CheckBox38.Enabled = False
                Me.Button7.Enabled = False
                Me.Label30.Enabled = False
                Me.ComboBox22.Enabled = False
                Me.Button8.Enabled = False
                Me.Button9.Enabled = False
                Me.Label32.Enabled = False
                Me.ComboBox20.Enabled = False
                Me.Label34.Enabled = False
                Me.ComboBox30.Enabled = False
                Me.DmLabel3.Enabled = False
                Me.DmComboBox1.Enabled = False
                Me.Label74.Enabled = False
                Me.ComboBox33.Enabled = False
                Me.Label75.Enabled = False
                Me.ComboBox34.Enabled = False
                Me.Label60.Enabled = False
                Me.ComboBox24.Enabled = False
                Me.Label53.Enabled = False
                Me.ComboBox29.Enabled = False
                ' This long entry is the one broken over two lines before the legend is laid out.
                SB.Append("%S = System Name conventional systems / Site Name trunking systems" & vbNewLine)
                SB.Append("%G = Group Name" & vbNewLine)
                SB.Append("%C = Channel Name" & vbNewLine)
                SB.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                SB.Append("%F = Frequency" & vbNewLine)
                SB.Append("%T = Tone" & vbNewLine)
                SB.Append("%TG = Talk Group ID" & vbNewLine)
                SB.Append("%MD = Modulation" & vbNewLine)
                SB.Append("%R = RSSI" & vbNewLine)
                SB.Append("%TA = Tone-Out A" & vbNewLine)
                SB.Append("%TB = Tone-Out B" & vbNewLine)
                ' As in the first group, the second legend column stays hidden.
                Me.Label54.Visible = False
                Me.Label55.Visible = False
                Me.Label56.Visible = False
                Me.Label77.Enabled = False
                Me.Label82.Enabled = False
                Me.ComboBox43.Enabled = False
                Me.Label79.Enabled = False
                Me.ComboBox40.Enabled = False
                Me.Label176.Enabled = False
                Me.ComboBox39.Enabled = False
                Me.CheckBox9.Enabled = False
                Me.CheckBox19.Enabled = False
                Me.Label80.Enabled = False
                Me.ComboBox44.Enabled = False
                Me.Label81.Enabled = False
                Me.ComboBox41.Enabled = False
                Me.Label78.Enabled = False
                Me.ComboBox42.Enabled = False
            ' Same as the previous group except that the band scope colour lists, ComboBox16 to
            ' ComboBox19 and their labels, are disabled; ComboBox10 stays enabled.
            Case Main.RadioType.BR330T
                Me.CheckBox1.Text = "Load Database"
                Me.DmCheckBox4.Enabled = False
                Me.Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"
                Me.GroupBox6.Enabled = False
                Me.Label4.Visible = False
                Me.ComboBox13.Visible = False
                Me.Label48.Visible = False
                Me.ComboBox26.Visible = False
                Me.CheckBox5.Enabled = False
                Me.Label24.Enabled = False
                Me.Label9.Enabled = False
                Me.ComboBox17.Enabled = False
                Me.Label22.Enabled = False
                Me.ComboBox19.Enabled = False
                Me.Label11.Enabled = False
                Me.ComboBox16.Enabled = False
                Me.Label12.Enabled = False
                Me.ComboBox18.Enabled = False
                Me.CheckBox25.Enabled = False
                Me.Label31.Enabled = False
                Me.ComboBox23.Enabled = False
                Me.CheckBox38.Enabled = False
                Me.Button7.Enabled = False
                Me.Label30.Enabled = False
                Me.ComboBox22.Enabled = False
                Me.Button8.Enabled = False
                Me.Button9.Enabled = False
                Me.Label32.Enabled = False
                Me.ComboBox20.Enabled = False
                Me.Label34.Enabled = False
                Me.ComboBox30.Enabled = False
                Me.DmLabel3.Enabled = False
                Me.DmComboBox1.Enabled = False
                Me.Label74.Enabled = False
                Me.ComboBox33.Enabled = False
                Me.Label75.Enabled = False
                Me.ComboBox34.Enabled = False
                Me.Label60.Enabled = False
                Me.ComboBox24.Enabled = False
                Me.Label53.Enabled = False
                Me.ComboBox29.Enabled = False
                SB.Append("%S = System Name conventional systems / Site Name trunking systems" & vbNewLine)
                SB.Append("%G = Group Name" & vbNewLine)
                SB.Append("%C = Channel Name" & vbNewLine)
                SB.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                SB.Append("%F = Frequency" & vbNewLine)
                SB.Append("%T = Tone" & vbNewLine)
                SB.Append("%TG = Talk Group ID" & vbNewLine)
                SB.Append("%MD = Modulation" & vbNewLine)
                SB.Append("%R = RSSI" & vbNewLine)
                SB.Append("%TA = Tone-Out A" & vbNewLine)
                SB.Append("%TB = Tone-Out B" & vbNewLine)
                Me.Label54.Visible = False
                Me.Label55.Visible = False
                Me.Label56.Visible = False
                Me.Label77.Enabled = False
                Me.Label82.Enabled = False
                Me.ComboBox43.Enabled = False
                Me.Label79.Enabled = False
                Me.ComboBox40.Enabled = False
                Me.Label176.Enabled = False
                Me.ComboBox39.Enabled = False
                Me.CheckBox9.Enabled = False
                Me.CheckBox19.Enabled = False
                Me.Label80.Enabled = False
                Me.ComboBox44.Enabled = False
                Me.Label81.Enabled = False
                Me.ComboBox41.Enabled = False
                Me.Label78.Enabled = False
                Me.ComboBox42.Enabled = False
            ' These models keep GroupBox6, the UID column lists, CheckBox25 and the alert colour
            ' controls (ComboBox30, DmComboBox1, ComboBox33, ComboBox34) and show both legend
            ' columns. They lose the clock button, the SDS profile buttons and the service-code
            ' colour lists.
            Case Main.RadioType.BCD396XT, Main.RadioType.BCD996XT, Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD996P2
                Me.CheckBox1.Text = "Load Database"
                Me.DmCheckBox4.Enabled = False
                Me.Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"
                Me.CheckBox5.Enabled = False
                Me.CheckBox38.Enabled = False
                Me.Button7.Enabled = False
                Me.Label30.Enabled = False
                Me.ComboBox22.Enabled = False
                Me.Button8.Enabled = False
                Me.Button9.Enabled = False
                Me.Label32.Enabled = False
                Me.ComboBox20.Enabled = False
                Me.Label60.Enabled = False
                Me.ComboBox24.Enabled = False
                Me.Label53.Enabled = False
                Me.ComboBox29.Enabled = False
                SB.Append("%S = System Name conventional systems / Site Name trunking systems" & vbNewLine)
                SB.Append("%G = Group Name" & vbNewLine)
                SB.Append("%C = Channel Name" & vbNewLine)
                SB.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                SB.Append("%F = Frequency" & vbNewLine)
                SB.Append("%T = Tone" & vbNewLine)
                SB.Append("%TG = Talk Group ID" & vbNewLine)
                SB.Append("%U1 = Unit ID Before Lookup" & vbNewLine)
                SB.Append("%U2 = Unit ID After Lookup" & vbNewLine)
                SB.Append("%MD = Modulation" & vbNewLine)
                SB.Append("%R = RSSI" & vbNewLine)
                SB.Append("%TA = Tone-Out A" & vbNewLine)
                SB.Append("%TB = Tone-Out B" & vbNewLine)
                SB.Append("%AC = Alert Color" & vbNewLine)
                ' Only two UID choices here. A stored column choice of 2 has no entry in these
                ' lists, so the load falls back to the first one.
                Me.ComboBox13.Items.AddRange(New String() {"UID Before Lookup", "UID After Lookup"})
                Me.ComboBox26.Items.AddRange(New String() {"UID Before Lookup", "UID After Lookup"})
                Me.Label77.Enabled = False
                Me.Label82.Enabled = False
                Me.ComboBox43.Enabled = False
                Me.Label79.Enabled = False
                Me.ComboBox40.Enabled = False
                Me.Label176.Enabled = False
                Me.ComboBox39.Enabled = False
                Me.CheckBox9.Enabled = False
                Me.CheckBox19.Enabled = False
                Me.Label80.Enabled = False
                Me.ComboBox44.Enabled = False
                Me.Label81.Enabled = False
                Me.ComboBox41.Enabled = False
                Me.Label78.Enabled = False
                Me.ComboBox42.Enabled = False
            ' These models load favourites at start-up, as CheckBox1's caption says. They keep
            ' DmCheckBox4, the clock button, the service-code colour lists and the alert colour
            ' controls, and they get a third UID choice, but they lose ComboBox22 and the SDS
            ' profile buttons.
            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT
                Me.CheckBox1.Text = "Load Database Favorites"
                Me.Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"
                Me.CheckBox5.Enabled = False
                Me.Label24.Enabled = False
                Me.Label9.Enabled = False
                Me.ComboBox17.Enabled = False
                Me.Label22.Enabled = False
                Me.ComboBox19.Enabled = False
                Me.Label11.Enabled = False
                Me.ComboBox16.Enabled = False
                Me.Label12.Enabled = False
                Me.ComboBox18.Enabled = False
                Me.CheckBox25.Enabled = False
                Me.Label31.Enabled = False
                Me.ComboBox23.Enabled = False
                ' Only three of the five models in this group lose the mute characteristics list,
                ' ComboBox20.
                If Main._RadioType = Main.RadioType.UBCD3600XLT OrElse Main._RadioType = Main.RadioType.BCD436HP OrElse Main._RadioType = Main.RadioType.UBCD436PT Then
                    Me.Label32.Enabled = False
                    Me.ComboBox20.Enabled = False
                End If
                Me.Label30.Enabled = False
                Me.ComboBox22.Enabled = False
                Me.Button8.Enabled = False
                Me.Button9.Enabled = False
                ' Favourite, site and department names and the UID # placeholder appear only for
                ' this group and the SDS group, which shares this exact legend.
                SB.Append("%FA = Favorite Name" & vbNewLine)
                SB.Append("%S = System Name" & vbNewLine)
                SB.Append("%SI = Site Name" & vbNewLine)
                SB.Append("%DE = Department Name" & vbNewLine)
                SB.Append("%C = Channel Name" & vbNewLine)
                SB.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                SB.Append("%F = Frequency" & vbNewLine)
                SB.Append("%T = Tone" & vbNewLine)
                SB.Append("%TG = Talk Group ID" & vbNewLine)
                SB.Append("%U1 = Unit ID Before Lookup" & vbNewLine)
                SB.Append("%U2 = Unit ID After Lookup" & vbNewLine)
                SB.Append("%U3 = Unit ID #" & vbNewLine)
                SB.Append("%MD = Modulation" & vbNewLine)
                SB.Append("%R = RSSI" & vbNewLine)
                SB.Append("%TA = Tone-Out A" & vbNewLine)
                SB.Append("%TB = Tone-Out B" & vbNewLine)
                SB.Append("%AC = Alert Color" & vbNewLine)
                SB.Append("%ST1 = Service Type" & vbNewLine)
                SB.Append("%STC = Service Type Color" & vbNewLine)
                ' The third choice, UID #, makes index 2 a valid stored column choice for these
                ' models.
                Me.ComboBox13.Items.AddRange(New String() {"UID Before Lookup", "UID After Lookup", "UID #"})
                Me.ComboBox26.Items.AddRange(New String() {"UID Before Lookup", "UID After Lookup", "UID #"})
                Me.Label77.Enabled = False
                Me.Label82.Enabled = False
                Me.ComboBox43.Enabled = False
                Me.Label79.Enabled = False
                Me.ComboBox40.Enabled = False
                Me.Label176.Enabled = False
                Me.ComboBox39.Enabled = False
                Me.CheckBox9.Enabled = False
                Me.CheckBox19.Enabled = False
                Me.Label80.Enabled = False
                Me.ComboBox44.Enabled = False
                Me.Label81.Enabled = False
                Me.ComboBox41.Enabled = False
                Me.Label78.Enabled = False
                Me.ComboBox42.Enabled = False
            ' Compared with the previous group, the SDS models keep ComboBox22, the SDS profile
            ' buttons Button8 and Button9, and every waterfall control enabled.
            Case Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.USDS100, Main.RadioType.SDS150
                Me.CheckBox1.Text = "Load Database Favorites"
                Me.Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"
                Me.CheckBox5.Enabled = False
                Me.Label24.Enabled = False
                Me.Label9.Enabled = False
                Me.ComboBox17.Enabled = False
                Me.Label22.Enabled = False
                Me.ComboBox19.Enabled = False
                Me.Label11.Enabled = False
                Me.ComboBox16.Enabled = False
                Me.Label12.Enabled = False
                Me.ComboBox18.Enabled = False
                Me.CheckBox25.Enabled = False
                Me.Label31.Enabled = False
                Me.ComboBox23.Enabled = False
                ' Only three of the six models in this group lose ComboBox20.
                If Main._RadioType = Main.RadioType.SDS100 OrElse Main._RadioType = Main.RadioType.SDS150 OrElse Main._RadioType = Main.RadioType.SDS100E Then
                    Me.Label32.Enabled = False
                    Me.ComboBox20.Enabled = False
                End If
                SB.Append("%FA = Favorite Name" & vbNewLine)
                SB.Append("%S = System Name" & vbNewLine)
                SB.Append("%SI = Site Name" & vbNewLine)
                SB.Append("%DE = Department Name" & vbNewLine)
                SB.Append("%C = Channel Name" & vbNewLine)
                SB.Append("%FT = Freq / Talk Group ID" & vbNewLine)
                SB.Append("%F = Frequency" & vbNewLine)
                SB.Append("%T = Tone" & vbNewLine)
                SB.Append("%TG = Talk Group ID" & vbNewLine)
                SB.Append("%U1 = Unit ID Before Lookup" & vbNewLine)
                SB.Append("%U2 = Unit ID After Lookup" & vbNewLine)
                SB.Append("%U3 = Unit ID #" & vbNewLine)
                SB.Append("%MD = Modulation" & vbNewLine)
                SB.Append("%R = RSSI" & vbNewLine)
                SB.Append("%TA = Tone-Out A" & vbNewLine)
                SB.Append("%TB = Tone-Out B" & vbNewLine)
                SB.Append("%AC = Alert Color" & vbNewLine)
                SB.Append("%ST1 = Service Type" & vbNewLine)
                SB.Append("%STC = Service Type Color" & vbNewLine)
                Me.ComboBox13.Items.AddRange(New String() {"UID Before Lookup", "UID After Lookup", "UID #"})
                Me.ComboBox26.Items.AddRange(New String() {"UID Before Lookup", "UID After Lookup", "UID #"})

            ' These models disable the UID column controls rather than hide them. Their lists get
            ' no entries, so IndexOr in ApplyOptions passes the stored indexes through unchanged.
            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                Me.CheckBox1.Text = "Load Database"
                Me.DmCheckBox4.Enabled = False
                Me.Label4.Enabled = False
                Me.ComboBox13.Enabled = False
                Me.Label48.Enabled = False
                Me.ComboBox26.Enabled = False
                Me.GroupBox6.Enabled = False
                Me.Label26.Text = "Example:  Scanner#1 - %ST - %S - %C"
                Me.CheckBox5.Enabled = False
                Me.CheckBox25.Enabled = False
                Me.Label31.Enabled = False
                Me.ComboBox23.Enabled = False
                Me.CheckBox38.Enabled = False
                Me.Button7.Enabled = False
                Me.Label30.Enabled = False
                Me.ComboBox22.Enabled = False
                Me.Button8.Enabled = False
                Me.Button9.Enabled = False
                Me.Label32.Enabled = False
                Me.ComboBox20.Enabled = False
                Me.Label34.Enabled = False
                Me.ComboBox30.Enabled = False
                Me.DmLabel3.Enabled = False
                Me.DmComboBox1.Enabled = False
                Me.Label74.Enabled = False
                Me.ComboBox33.Enabled = False
                Me.Label75.Enabled = False
                Me.ComboBox34.Enabled = False
                Me.Label60.Enabled = False
                Me.ComboBox24.Enabled = False
                Me.Label53.Enabled = False
                Me.ComboBox29.Enabled = False
                Me.Label77.Enabled = False
                Me.Label82.Enabled = False
                Me.ComboBox43.Enabled = False
                Me.Label79.Enabled = False
                Me.ComboBox40.Enabled = False
                Me.Label176.Enabled = False
                Me.ComboBox39.Enabled = False
                Me.CheckBox9.Enabled = False
                Me.CheckBox19.Enabled = False
                Me.Label80.Enabled = False
                Me.ComboBox44.Enabled = False
                Me.Label81.Enabled = False
                Me.ComboBox41.Enabled = False
                Me.Label78.Enabled = False
                Me.ComboBox42.Enabled = False
                ' The smallest placeholder set, with no talk group, UID or tone-out entries.
                SB.Append("%S = System Name" & vbNewLine)
                SB.Append("%C = Channel Name" & vbNewLine)
                SB.Append("%F = Frequency" & vbNewLine)
                SB.Append("%T = Tone" & vbNewLine)
                SB.Append("%MD = Modulation" & vbNewLine)
                ' The extra newline after RSSI adds one more empty element to the split. Here that
                ' gives 22 elements: the first column takes 12, and the second takes 9, the last
                ' of them empty.
                SB.Append("%R = RSSI" & vbNewLine & vbNewLine)
            ' Same disabled controls as the BC125AT group; the legend adds a bank placeholder and
            ' the two tone-out placeholders.
            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                Me.CheckBox1.Text = "Load Database"
                Me.DmCheckBox4.Enabled = False
                Me.Label4.Enabled = False
                Me.ComboBox13.Enabled = False
                Me.Label48.Enabled = False
                Me.ComboBox26.Enabled = False
                Me.GroupBox6.Enabled = False
                Me.Label26.Text = "Example:  Scanner#1 - %ST - %S - %B - %C"
                Me.CheckBox5.Enabled = False
                Me.CheckBox25.Enabled = False
                Me.Label31.Enabled = False
                Me.ComboBox23.Enabled = False
                Me.CheckBox38.Enabled = False
                Me.Button7.Enabled = False
                Me.Label30.Enabled = False
                Me.ComboBox22.Enabled = False
                Me.Button8.Enabled = False
                Me.Button9.Enabled = False
                Me.Label32.Enabled = False
                Me.ComboBox20.Enabled = False
                Me.Label34.Enabled = False
                Me.ComboBox30.Enabled = False
                Me.DmLabel3.Enabled = False
                Me.DmComboBox1.Enabled = False
                Me.Label74.Enabled = False
                Me.ComboBox33.Enabled = False
                Me.Label75.Enabled = False
                Me.ComboBox34.Enabled = False
                Me.Label60.Enabled = False
                Me.ComboBox24.Enabled = False
                Me.Label53.Enabled = False
                Me.ComboBox29.Enabled = False
                Me.Label77.Enabled = False
                Me.Label82.Enabled = False
                Me.ComboBox43.Enabled = False
                Me.Label79.Enabled = False
                Me.ComboBox40.Enabled = False
                Me.Label176.Enabled = False
                Me.ComboBox39.Enabled = False
                Me.CheckBox9.Enabled = False
                Me.CheckBox19.Enabled = False
                Me.Label80.Enabled = False
                Me.ComboBox44.Enabled = False
                Me.Label81.Enabled = False
                Me.ComboBox41.Enabled = False
                Me.Label78.Enabled = False
                Me.ComboBox42.Enabled = False
                SB.Append("%S = System Name" & vbNewLine)
                SB.Append("%B = Bank Name" & vbNewLine)
                SB.Append("%C = Channel Name" & vbNewLine)
                SB.Append("%F = Frequency" & vbNewLine)
                SB.Append("%T = Tone" & vbNewLine)
                SB.Append("%MD = Modulation" & vbNewLine)
                SB.Append("%R = RSSI" & vbNewLine)
                SB.Append("%TA = Tone-Out A" & vbNewLine)
                SB.Append("%TB = Tone-Out B" & vbNewLine)
        End Select
        ' The long %S entry is broken into two lines to fit the label, so from here on it counts
        ' as two lines when the legend is split.
        Dim txt As String = SB.ToString.Replace("System Name conventional systems / Site Name trunking systems", "System Name conventional" & vbNewLine & "  systems / Site Name trunking systems")
        ' The legend ends with a newline, so the split yields an empty final element that
        ' Lines.Length includes.
        Dim Lines() As String = txt.Split(New String() {vbNewLine}, StringSplitOptions.None)
        ' CInt rounds halves to the nearest even number. For the HP group, 14 plus 19 entries and
        ' the empty element give Length 34, so the first column takes 34 / 2 + 1 = 18 lines. With
        ' only the 14 common lines, Length is 15, 7.5 rounds to 8, and the first column takes 9.
        Dim Line1Count As Integer = CInt(Lines.Length / 2) + 1
        Dim LineOut1 As String = String.Join(vbNewLine, Lines, 0, Line1Count)
        ' The second column starts where the first stopped and leaves out the final empty element.
        ' That gives 34 - 18 - 1 = 15 lines for the HP group and 15 - 9 - 1 = 5 for the
        ' common-only legend.
        Dim LineOut2 As String = String.Join(vbNewLine, Lines, Line1Count, Lines.Length - Line1Count - 1)
        ' Two tabs show the same caption example and three show the same legend, so the finished
        ' texts are copied across.
        Me.Label25.Text = Me.Label26.Text
        Me.Label16.Text = LineOut1
        Me.Label21.Text = Me.Label16.Text
        Me.Label38.Text = Me.Label16.Text
        ' AutoSize is turned off so the width and height set next are kept. Each second column
        ' starts one pixel left of its first column's right edge, is 20 pixels narrower, and
        ' matches its top and height. A first column at Left 10, Width 200 puts the second at Left
        ' 209, Width 180.
        Me.Label54.AutoSize = False
        Me.Label54.Left = Me.Label16.Left + Me.Label16.Width - 1
        Me.Label54.Width = Me.Label16.Width - 20
        Me.Label54.Top = Me.Label16.Top
        Me.Label54.Height = Me.Label16.Height
        Me.Label54.Text = LineOut2
        Me.Label55.AutoSize = False
        Me.Label55.Left = Me.Label21.Left + Me.Label21.Width - 1
        Me.Label55.Width = Me.Label21.Width - 20
        Me.Label55.Top = Me.Label21.Top
        Me.Label55.Height = Me.Label21.Height
        Me.Label55.Text = Me.Label54.Text
        Me.Label56.AutoSize = False
        Me.Label56.Left = Me.Label38.Left + Me.Label38.Width - 1
        Me.Label56.Width = Me.Label38.Width - 20
        Me.Label56.Top = Me.Label38.Top
        Me.Label56.Height = Me.Label38.Height
        Me.Label56.Text = Me.Label54.Text
        ' Each of Label57 to Label59 is a strip 5 pixels wide that starts 2 pixels left of a
        ' second column's left edge and is inset by one pixel at top and bottom.
        Me.Label57.Left = Me.Label54.Left - 2
        Me.Label57.Width = 5
        Me.Label57.Top = Me.Label54.Top + 1
        Me.Label57.Height = Me.Label54.Height - 2
        Me.Label58.Left = Me.Label55.Left - 2
        Me.Label58.Width = 5
        Me.Label58.Top = Me.Label55.Top + 1
        Me.Label58.Height = Me.Label55.Height - 2
        Me.Label59.Left = Me.Label56.Left - 2
        Me.Label59.Width = 5
        Me.Label59.Top = Me.Label56.Top + 1
        Me.Label59.Height = Me.Label56.Height - 2
        ' From here the controls take Main's current values. Order matters only where a later step
        ' overrides an earlier one, as FillActivityDisplay does for ComboBox3.
        Me.CheckBox1.Checked = Main.LoadDBStartUp
        Me.DmCheckBox4.Checked = Main.LoadPEStartUp
        Me.CheckBox2.Checked = Main.LoadHisStartUp
        Me.CheckBox4.Checked = Main.LoadRecStartUp
        Me.CheckBox6.Checked = Main.CheckNewerVersion
        Me.CheckBox27.Checked = Main.SCAutoStart
        Me.CheckBox28.Checked = Main.WSAutoStart
        Me.CheckBox29.Checked = Main.SOIP_S_AutoStart
        Me.CheckBox30.Checked = Main.SOIP_C_AutoStart
        Me.CheckBox35.Checked = Main.WaitInternetConnection
        Me.CheckBox31.Checked = Main.CheckFontSetting
        ' These choices are stored as indexes, so each list's entries must stay in the order the
        ' stored numbers refer to.
        Me.ComboBox35.SelectedIndex = Main.MinimizeStartup
        Me.ComboBox45.SelectedIndex = Main.DarkModeMode
        Me.CheckBox5.Checked = Main.EmulateFonts_A
        Me.TextBox3.Text = Main.CaptionCustomFormat
        Me.CheckBox12.Checked = Main.HistoryLogToFile
        Me.CheckBox16.Checked = Main.HistoryWaitForTone
        ' These lists are set here and read back in ApplyOptions through Text rather than an
        ' index.
        Me.ComboBox36.Text = Main.HistorySecondsDelete
        Me.CheckBox17.Checked = Main.RecorderWaitForTone
        Me.ComboBox38.Text = Main.RecordSecondsDelete
        Me.CheckBox13.Checked = Main.MilitaryTime
        Me.CheckBox8.Checked = Main.MinimizeNotificationArea
        Me.CheckBox11.Checked = Main.BypassScannerCheck
        Me.DmCheckBox3.Checked = Main.BypassFrequencyCheck
        Me.CheckBox14.Checked = Main.WriteChannelInfo
        Me.CheckBox7.Checked = Main.RecordingAppendToTime
        Me.CheckBox20.Checked = Main.WriteToneBegingRecording
        Me.CheckBox39.Checked = Main.RecordingFilesDeleteRecycleBin
        Me.CheckBox10.Checked = Main.AreYouSurePrompt
        Me.CheckBox24.Checked = Main.DontShowClientsConnectedMessage
        Me.ComboBox37.SelectedIndex = Main.WriteScannerDataToFile
        Me.CheckBox32.Checked = Main.ShowPasswords
        Me.CheckBox34.Checked = Main.ShowMuteIcon
        Me.ComboBox12.SelectedIndex = Main.ShowControlsDisplayOnly
        Me.CheckBox37.Checked = Main.MuteAllInstances
        Me.CheckBox38.Checked = Main.UpdateScannerClock
        Me.ComboBox32.SelectedIndex = Main.DBOpenExpandLevel
        ' Folder choices live in Temp fields until ApplyOptions; the Browse buttons change only
        ' these.
        TempHistoryFolder = Main.HistoryFolder
        Me.ComboBox22.SelectedIndex = Main.DisplayColors
        Me.ComboBox25.Text = Main.MonthDayYearFormat
        Me.CheckBox40.Checked = Main.ShowScrollBars
        TempShowScrollBars = Main.ShowScrollBars
        ' Only ComboBox1 is filled from Main.ColorList. Its items are then copied to an array so
        ' every colour list holds the same names in the same order.
        For Each A In Main.ColorList
            Me.ComboBox1.Items.Add(A)
        Next
        ' Dim with upper bound Count - 1 gives an array of exactly Count elements, and an empty
        ' ColorList gives an empty array.
        Dim ColorsArray(Me.ComboBox1.Items.Count - 1) As String
        Me.ComboBox1.Items.CopyTo(ColorsArray, 0)
        Me.ComboBox2.Items.AddRange(ColorsArray)
        Me.ComboBox3.Items.AddRange(ColorsArray)
        Me.ComboBox4.Items.AddRange(ColorsArray)
        Me.ComboBox7.Items.AddRange(ColorsArray)
        Me.ComboBox10.Items.AddRange(ColorsArray)
        Me.ComboBox16.Items.AddRange(ColorsArray)
        Me.ComboBox17.Items.AddRange(ColorsArray)
        Me.ComboBox18.Items.AddRange(ColorsArray)
        Me.ComboBox19.Items.AddRange(ColorsArray)
        Me.ComboBox21.Items.AddRange(ColorsArray)
        Me.MyColorComboBox1.Items.AddRange(ColorsArray)
        Me.ComboBox41.Items.AddRange(ColorsArray)
        Me.ComboBox42.Items.AddRange(ColorsArray)
        ' Each Insert at 0 pushes the earlier inserts down. ComboBox4 ends as Normal, Display
        ' Colors, Selected Icon and then the colours, and ComboBox21 and MyColorComboBox1 as None,
        ' Same As Border and then the colours.
        Me.ComboBox3.Items.Insert(0, "None")
        Me.ComboBox4.Items.Insert(0, "Selected Icon")
        Me.ComboBox4.Items.Insert(0, "Display Colors")
        Me.ComboBox4.Items.Insert(0, "Normal")
        Me.ComboBox21.Items.Insert(0, "Same As Border")
        Me.ComboBox21.Items.Insert(0, "None")
        Me.MyColorComboBox1.Items.Insert(0, "Same As Border")
        Me.MyColorComboBox1.Items.Insert(0, "None")
        ' A named Color prints as "Color [Name]". Stripping leaves the bare name that the lists
        ' hold and that Color.FromName in ApplyOptions turns back into a colour; Red, for example,
        ' shows as "Red".
        Me.ComboBox1.Text = Main.DisplayForeColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox2.Text = Main.DisplayBackColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox3.Text = Main.DisplayActiveBorderColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox21.Text = Main.DisplayActiveBackColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.MyColorComboBox1.Text = Main.DisplayActiveForeColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox7.Text = Main.AudioScopeColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox10.Text = Main.KeyColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox17.Text = Main.BandScopeSquelchColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox19.Text = Main.BandScopeTextColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox16.Text = Main.BandScopeForeColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox18.Text = Main.BandScopeBackColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.CheckBox25.Checked = Main.ChangeCCLoad
        Me.ComboBox23.SelectedIndex = Main.ChangeCCExit
        Me.ComboBox20.SelectedIndex = Main.MuteCharacteristics

        ' The entries are added here, so stored MouseWheelScroll values 0, 1 and 2 select Off,
        ' Mode 1 and Mode 2.
        Me.ComboBox9.Items.AddRange(New Object() {"Off", "Mode 1", "Mode 2"})
        Me.ComboBox9.SelectedIndex = Main.MouseWheelScroll

        ' ComboBox6 and ComboBox28 hold the same entries and are set by text, so HistoryGridLoop
        ' and FTOGridLoop are stored as entry strings such as "6 Hours".
        Me.ComboBox6.Items.AddRange(New Object() {"Off", "1 Hour", "2 Hours", "4 Hours", "6 Hours", "8 Hours", "12 Hours", "18 Hours", "1 Day",
                                                                    "2 Days", "3 Days", "4 Days", "5 Days", "6 Days", "7 Days", "8 Days", "9 Days", "10 Days", "11 Days", "12 Days", "13 Days", "14 Days", "15 Days", "16 Days", "17 Days", "18 Days", "19 Days", "20 Days", "21 Days", "22 Days", "23 Days", "24 Days", "25 Days", "26 Days", "27 Days", "28 Days", "29 Days", "30 Days"})
        Me.ComboBox6.Text = Main.HistoryGridLoop
        Me.CheckBox21.Checked = Main.HistoryAutoSort
        ' A stored index past the list's entries fails and is skipped, leaving no selection, and
        ' the next line then selects the first entry. In the groups that add no UID entries the
        ' lists stay empty and unselected.
        Me.ComboBox13.SelectedIndex = Main.HistoryUIDColumn
        If Me.ComboBox13.SelectedIndex = -1 AndAlso Me.ComboBox13.Items.Count > 0 Then Me.ComboBox13.SelectedIndex = 0
        Me.ComboBox26.SelectedIndex = Main.RecordUIDColumn
        If Me.ComboBox26.SelectedIndex = -1 AndAlso Me.ComboBox26.Items.Count > 0 Then Me.ComboBox26.SelectedIndex = 0
        Me.CheckBox36.Checked = Main.RssiMeterBars
        Me.CheckBox46.Checked = Main.DisableLoggingHistory
        Me.CheckBox41.Checked = Main.ResetHitCounterHistory
        Me.DmCheckBox2.Checked = Main.WebhookEnable
        Me.DmTextBox1.Text = Main.WebhookURL
        Me.CheckBox15.Checked = Main.HistoryGridLogToFile
        Me.CheckBox49.Checked = Main.UIDGridLogToFile
        Me.CheckBox50.Checked = Main.FTOGridLogToFile
        Me.CheckBox51.Checked = Main.RecorderGridLogToFile
        Me.ComboBox31.SelectedIndex = Main.ToFileDelimiter
        Me.TextBox10.Text = Main.ToFileCustomDelimiter
        Me.CheckBox54.Checked = Main.ToFileDontPadTrailingSpaces

        Me.CheckBox3.Checked = Main.ResetHitCounterUID

        Me.ComboBox28.Items.AddRange(New Object() {"Off", "1 Hour", "2 Hours", "4 Hours", "6 Hours", "8 Hours", "12 Hours", "18 Hours", "1 Day",
                                                                    "2 Days", "3 Days", "4 Days", "5 Days", "6 Days", "7 Days", "8 Days", "9 Days", "10 Days", "11 Days", "12 Days", "13 Days", "14 Days", "15 Days", "16 Days", "17 Days", "18 Days", "19 Days", "20 Days", "21 Days", "22 Days", "23 Days", "24 Days", "25 Days", "26 Days", "27 Days", "28 Days", "29 Days", "30 Days"})
        Me.ComboBox28.Text = Main.FTOGridLoop
        Me.CheckBox33.Checked = Main.FTOAutoSort
        Me.CheckBox48.Checked = Main.DisableLoggingFTO
        Me.CheckBox52.Checked = Main.ResetHitCounterFTO
        Me.TextBox1.Text = Main.RecordingOrganize
        ' The recordings folder, the UID recordings folder and the SDS profile folder use the same
        ' pending-field pattern as the history folder.
        TempRecordingFolder = Main.RecordingFolder
        Me.TextBox2.Text = Main.RecordCustomFormat
        Me.TextBox11.Text = Main.RecordingUIDOrganize
        TempRecordingUIDFolder = Main.RecordingUIDFolder
        TempSDSProfileLocation = Main.SDSProfileLocation
        Me.TextBox12.Text = Main.RecordUIDCustomFormat
        ' ComboBox5 offers 0 to 90 and ComboBox15 0 to 23. Both start at 0 in case RecordGridLoop
        ' cannot be read.
        For I = 0 To 90
            Me.ComboBox5.Items.Add(I)
        Next
        For I = 0 To 23
            Me.ComboBox15.Items.Add(I)
        Next
        Me.ComboBox5.Text = "0"
        Me.ComboBox15.Text = "0"
        ' RecordGridLoop holds two numbers joined by a colon, the form ApplyOptions writes, and "
        ' 3 : 12 " trims to 3 and 12. Each field is used only when IsNumericStr accepts it. A
        ' value without exactly one colon leaves both lists at 0.
        Dim parts As String() = Main.RecordGridLoop.Split(New Char() {":"c})

        If parts.Length = 2 Then
            parts(0) = parts(0).Trim()
            parts(1) = parts(1).Trim()
            If IsNumericStr(parts(0)) Then Me.ComboBox5.Text = parts(0)
            If IsNumericStr(parts(1)) Then Me.ComboBox15.Text = parts(1)
        End If


        Me.CheckBox23.Checked = Main.RecordAutoSort
        ' Recording length and pre-record time are also stored as the entry text, for example "5
        ' Minutes" or ".5 Second".
        Me.ComboBox8.Items.AddRange(New Object() {"None", "1 Minute", "2 Minutes", "3 Minutes", "4 Minutes", "5 Minutes", "10 Minutes", "15 Minutes", "30 Minutes", "45 Minutes", "60 Minutes"})
        Me.ComboBox8.Text = Main.RecordTime
        Me.ComboBox11.Items.AddRange(New Object() {"Off", ".5 Second", "1 Second", "2 Seconds", "5 Seconds"})
        Me.ComboBox11.Text = Main.PreRecordTime
        Me.ComboBox4.Text = Main.IconType
        Me.CheckBox26.Checked = Main.ShowActivityIcon

        ' When Lucida Console is among the monospaced fonts it is moved to the top;
        ' FindStringExact ignores case.
        Me.ComboBox14.Items.AddRange(MonospacedFonts.GetNames.ToArray)
        Dim index As Integer = ComboBox14.FindStringExact("Lucida Console")
        If index > -1 Then
            ComboBox14.Items.RemoveAt(index)
            ComboBox14.Items.Insert(0, "Lucida Console")
        End If
        ' The current font comes from the display itself, not from a value in Main.
        Me.ComboBox14.Text = Main.VirtualScanner1.Display1.SetFont
        ' Runs after ComboBox3 was set from Main.DisplayActiveBorderColor, so the list shows the
        ' display's own border colour.
        FillActivityDisplay()

        ' The MP3 and WAV tag texts are copied as stored. The lyrics text and its two time options
        ' are greyed by CheckBox43's handler whenever lyrics are off.
        Me.TextBox4.Text = Main.RecTagMp3TIT2Tag
        Me.TextBox5.Text = Main.RecTagMp3TPE1Tag
        Me.TextBox6.Text = Main.RecTagMp3TPE2Tag
        Me.CheckBox43.Checked = Main.RecTagMp3LyricsOn
        Me.TextBox7.Text = Main.RecTagMp3LyricsTag
        Me.CheckBox44.Checked = Main.RecTagMp3PrependElapsedTime
        Me.CheckBox45.Checked = Main.RecTagMp3EachSecTime
        Me.TextBox8.Text = Main.RecTagWavINAMTag
        Me.TextBox9.Text = Main.RecTagWavIARTTag

        ' Setting Checked raises CheckedChanged only when the value changes, so the handler is
        ' called directly to match the lyrics controls' enabled state to the loaded value. Its
        ' arguments are not used.
        CheckBox43_CheckedChanged(Nothing, Nothing)

        ' Colour mode choices are indexes. The editable colour lists go through
        ' CopyList_String2Elements with Main's list first here and with the arguments reversed in
        ' ApplyOptions.
        Me.ComboBox30.SelectedIndex = Main.UseAlertLightorServicesCodesBackColors
        Me.DmComboBox1.SelectedIndex = Main.UseAlertLightorServicesCodesForeColors
        CopyList_String2Elements(Main.AlertColorsList, TempAlertColorsList)
        ' Each list entry holds at least two strings, and the list shows a two-element array built
        ' from the first two.
        For Each A In TempAlertColorsList
            Me.ComboBox33.Items.Add(New String() {A(0), A(1)})
        Next
        ' The first pair is selected when there is one, so the list never starts empty while pairs
        ' exist.
        If Me.ComboBox33.Items.Count > 0 Then
            Me.ComboBox33.SelectedIndex = 0
        End If
        CopyList_String2Elements(Main.ServicesCodesColorsList, TempServicesCodesColorsList)
        For Each A In TempServicesCodesColorsList
            Me.ComboBox24.Items.Add(New String() {A(0), A(1)})
        Next
        ' ComboBox29 starts with Original, so index 0 is that choice and the colours follow from
        ' index 1.
        Me.ComboBox29.Items.Add("Original")
        Me.ComboBox29.Items.AddRange(ColorsArray)
        If Me.ComboBox24.Items.Count > 0 Then
            Me.ComboBox24.SelectedIndex = 0
        End If
        ' Waterfall values load for every model, even where the Case above disabled their
        ' controls, so ApplyOptions writes them back as loaded unless edited.
        Me.CheckBox9.Checked = Main.WaterfallBar
        Me.ComboBox39.SelectedIndex = Main.WaterfallTypeTest
        Me.ComboBox40.SelectedIndex = Main.WaterfallColors
        ' The waterfall colours use the same name stripping as the display colours.
        Me.ComboBox41.Text = Main.WaterfallLineColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox42.Text = Main.WaterfallPointerColor.ToString.Replace("Color [", "").Replace("]", "")
        Me.ComboBox43.SelectedIndex = Main.WaterfallColorMode
        Me.CheckBox19.Checked = Main.WaterfallDisplayColorChart
        Me.ComboBox44.SelectedIndex = Main.WaterfallPointerMode

        Me.DmCheckBox1.Checked = Main.RecorderUIDLoggingOnly

        ' Each column-hiding list is built the same way for its grid. The grid's columns are taken
        ' in display order and matched by name to the model's GridColumns entries. A match is kept
        ' only where ScannerTypeVisible is true and is checked when its Count bit is set in the
        ' hide mask.
        TempHistoryHideColumns = Main.HistoryHideColumns
        ' The items are GridColumns objects, and the list shows their HeaderText.
        Me.CheckedListBox1.DisplayMember = "HeaderText"
        Dim sortedList As New List(Of DataGridViewColumn)()
        For Each Column As System.Windows.Forms.DataGridViewColumn In Main.fMain.DataGridView6.Columns
            sortedList.Add(Column)
        Next

        ' Sort the list based on Column.DisplayIndex
        sortedList.Sort(New DataGridViewColumnSort())

        For Each Column As System.Windows.Forms.DataGridViewColumn In sortedList
            For Each A As GridColumns In Main.HistoryGridColumnsShow
                ' Under Option Compare Text the names match regardless of case.
                If Column.Name = A.Name Then
                    If A.ScannerTypeVisible = True Then
                        Me.CheckedListBox1.Items.Add(A)
                        ' Count acts as a single-bit flag. Mask 5 (binary 101) checks a column
                        ' whose Count is 4 and leaves one with Count 2 unchecked.
                        If (TempHistoryHideColumns And A.Count) <> 0 Then
                            Me.CheckedListBox1.SetItemChecked(Me.CheckedListBox1.Items.Count - 1, True)
                        End If
                    End If
                End If
            Next
        Next
        ' IntegralHeight is turned off so the list takes exactly the height set next, tall enough
        ' for every item without scrolling; 10 items of 16 pixels give 164.
        Me.CheckedListBox1.IntegralHeight = False
        Me.CheckedListBox1.Height = Me.CheckedListBox1.Items.Count * Me.CheckedListBox1.ItemHeight + 4


        ' Same steps for the recorder grid, DataGridView9, with the recorder mask and column list.
        TempRecorderHideColumns = Main.RecorderHideColumns
        Me.CheckedListBox2.DisplayMember = "HeaderText"
        sortedList = New List(Of DataGridViewColumn)()
        For Each Column As System.Windows.Forms.DataGridViewColumn In Main.fMain.DataGridView9.Columns
            sortedList.Add(Column)
        Next

        ' Sort the list based on Column.DisplayIndex
        sortedList.Sort(New DataGridViewColumnSort())

        For Each Column As System.Windows.Forms.DataGridViewColumn In sortedList
            For Each A As GridColumns In Main.RecorderGridColumnsShow
                If Column.Name = A.Name Then
                    If A.ScannerTypeVisible = True Then
                        Me.CheckedListBox2.Items.Add(A)
                        If (TempRecorderHideColumns And A.Count) <> 0 Then
                            Me.CheckedListBox2.SetItemChecked(Me.CheckedListBox2.Items.Count - 1, True)
                        End If
                    End If
                End If
            Next
        Next
        Me.CheckedListBox2.IntegralHeight = False
        Me.CheckedListBox2.Height = Me.CheckedListBox2.Items.Count * Me.CheckedListBox2.ItemHeight + 4


        ' Same steps for DataGridView16 with the UID mask and column list.
        TempUIDHideColumns = Main.UIDHideColumns
        Me.CheckedListBox3.DisplayMember = "HeaderText"
        sortedList = New List(Of DataGridViewColumn)()
        For Each Column As System.Windows.Forms.DataGridViewColumn In Main.fMain.DataGridView16.Columns
            sortedList.Add(Column)
        Next

        ' Sort the list based on Column.DisplayIndex
        sortedList.Sort(New DataGridViewColumnSort())

        For Each Column As System.Windows.Forms.DataGridViewColumn In sortedList
            For Each A As GridColumns In Main.UIDGridColumnsShow
                If Column.Name = A.Name Then
                    If A.ScannerTypeVisible = True Then
                        Me.CheckedListBox3.Items.Add(A)
                        If (TempUIDHideColumns And A.Count) <> 0 Then
                            Me.CheckedListBox3.SetItemChecked(Me.CheckedListBox3.Items.Count - 1, True)
                        End If
                    End If
                End If
            Next
        Next
        Me.CheckedListBox3.IntegralHeight = False
        Me.CheckedListBox3.Height = Me.CheckedListBox3.Items.Count * Me.CheckedListBox3.ItemHeight + 4


        ' Same steps for DataGridView17 with the FTO mask and column list.
        TempFTOHideColumns = Main.FTOHideColumns
        Me.CheckedListBox4.DisplayMember = "HeaderText"
        sortedList = New List(Of DataGridViewColumn)()
        For Each Column As System.Windows.Forms.DataGridViewColumn In Main.fMain.DataGridView17.Columns
            sortedList.Add(Column)
        Next

        ' Sort the list based on Column.DisplayIndex
        sortedList.Sort(New DataGridViewColumnSort())

        For Each Column As System.Windows.Forms.DataGridViewColumn In sortedList
            For Each A As GridColumns In Main.FTOGridColumnsShow
                If Column.Name = A.Name Then
                    If A.ScannerTypeVisible = True Then
                        Me.CheckedListBox4.Items.Add(A)
                        If (TempFTOHideColumns And A.Count) <> 0 Then
                            Me.CheckedListBox4.SetItemChecked(Me.CheckedListBox4.Items.Count - 1, True)
                        End If
                    End If
                End If
            Next
        Next
        Me.CheckedListBox4.IntegralHeight = False
        Me.CheckedListBox4.Height = Me.CheckedListBox4.Items.Count * Me.CheckedListBox4.ItemHeight + 4


        Me.DmCheckBox5.Checked = Main.DisplayDisableMouseClick
        Me.DmCheckBox6.Checked = Main.DisplayDisableMouseDoubleClick
        Me.DmCheckBox7.Checked = Main.DisplayDisableMouseWheel
        Me.DmCheckBox8.Checked = Main.HideHistoryLoggingControls
        Me.DmCheckBox9.Checked = Main.HideFTOLoggingControls
        Me.DmCheckBox10.Checked = Main.HideRecorderControls
        Me.DmCheckBox11.Checked = Main.HideUIDRecorderControls
        Me.DmComboBox2.SelectedIndex = Main.KeysKnobsDisable

        ' Set last, so until now ApplyOptions returns at once. Because errors above are skipped,
        ' the flag is set even when a step failed.
        FormLoaded = True

        ' The main form's cursor goes back to the arrow once the dialog has loaded.
        Main.fMain.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' The activity border colour list shows the colour the display draws its activity border in.
    ''' </summary>
    Private Sub FillActivityDisplay()
        ' Same name stripping as in FrmOptions_Load, applied to the colour the display itself
        ' holds.
        Me.ComboBox3.Text = Main.VirtualScanner1.Display1.DisplayActiveBorderColor.ToString.Replace("Color [", "").Replace("]", "")
    End Sub

    ''' <summary>
    ''' The lyrics tag text and its two time options apply only while the MP3 lyrics tags are on.
    ''' </summary>
    Private Sub CheckBox43_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox43.CheckedChanged
        ' FrmOptions_Load calls this with Nothing arguments; only the check state is read.
        Me.TextBox7.Enabled = Me.CheckBox43.Checked
        Me.CheckBox44.Enabled = Me.CheckBox43.Checked
        Me.CheckBox45.Enabled = Me.CheckBox43.Checked
    End Sub

    ''' <summary>
    ''' OK keeps the values and closes the dialog (the button's DialogResult); Apply keeps them and
    ''' leaves it open.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click, Button2.Click
        ' ApplyOptions does nothing before FormLoaded is set, so a click cannot copy half-filled
        ' controls into Main.
        ApplyOptions()
    End Sub

    ''' <summary>The tab that was open is the one the dialog opens on next time, also after Cancel.</summary>
    Private Sub FrmOptions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Main.OptionsSelectedIndex = Me.TabControl1.SelectedIndex
    End Sub

    ''' <summary>
    ''' Copies the controls back into Main's option values, the reverse of FrmOptions_Load, applies
    ''' the ones the display and the grids show, and writes them to the options file.
    ''' </summary>
    Public Sub ApplyOptions()
        ' Stops controls that FrmOptions_Load has not finished filling from overwriting Main.
        If Not FormLoaded Then Exit Sub
        Main.LoadDBStartUp = Me.CheckBox1.Checked
        Main.LoadPEStartUp = Me.DmCheckBox4.Checked
        Main.LoadHisStartUp = Me.CheckBox2.Checked
        Main.LoadRecStartUp = Me.CheckBox4.Checked
        Main.CheckNewerVersion = Me.CheckBox6.Checked
        Main.SCAutoStart = Me.CheckBox27.Checked
        Main.WSAutoStart = Me.CheckBox28.Checked
        Main.SOIP_S_AutoStart = Me.CheckBox29.Checked
        Main.SOIP_C_AutoStart = Me.CheckBox30.Checked
        Main.WaitInternetConnection = Me.CheckBox35.Checked
        Main.CheckFontSetting = Me.CheckBox31.Checked
        ' IndexOr keeps Main's value when a list has nothing selected, such as an empty UID list
        ' or one whose stored index failed to load. Otherwise the selected index is stored.
        Main.MinimizeStartup = IndexOr(Me.ComboBox35, Main.MinimizeStartup)
        Main.DarkModeMode = IndexOr(Me.ComboBox45, Main.DarkModeMode)
        Main.EmulateFonts_A = Me.CheckBox5.Checked
        Main.CaptionCustomFormat = Me.TextBox3.Text
        Main.HistoryLogToFile = Me.CheckBox12.Checked
        Main.HistoryWaitForTone = Me.CheckBox16.Checked
        Main.HistorySecondsDelete = Me.ComboBox36.Text
        Main.RecorderWaitForTone = Me.CheckBox17.Checked
        Main.RecordSecondsDelete = Me.ComboBox38.Text
        Main.MilitaryTime = Me.CheckBox13.Checked
        Main.MinimizeNotificationArea = Me.CheckBox8.Checked
        Main.BypassScannerCheck = Me.CheckBox11.Checked
        Main.BypassFrequencyCheck = Me.DmCheckBox3.Checked
        Main.WriteChannelInfo = Me.CheckBox14.Checked
        Main.RecordingAppendToTime = Me.CheckBox7.Checked
        Main.WriteToneBegingRecording = Me.CheckBox20.Checked
        Main.RecordingFilesDeleteRecycleBin = Me.CheckBox39.Checked
        Main.AreYouSurePrompt = Me.CheckBox10.Checked
        Main.DontShowClientsConnectedMessage = Me.CheckBox24.Checked
        Main.WriteScannerDataToFile = IndexOr(Me.ComboBox37, Main.WriteScannerDataToFile)
        Main.ShowPasswords = Me.CheckBox32.Checked
        Main.ShowMuteIcon = Me.CheckBox34.Checked
        Main.ShowControlsDisplayOnly = IndexOr(Me.ComboBox12, Main.ShowControlsDisplayOnly)
        Main.MuteAllInstances = Me.CheckBox37.Checked
        Main.UpdateScannerClock = Me.CheckBox38.Checked
        Main.DBOpenExpandLevel = IndexOr(Me.ComboBox32, Main.DBOpenExpandLevel)
        ' The folder fields are committed only here, so a Browse choice that is never applied does
        ' not reach Main.
        Main.HistoryFolder = TempHistoryFolder
        Main.DisplayColors = IndexOr(Me.ComboBox22, Main.DisplayColors)
        Main.MonthDayYearFormat = Me.ComboBox25.Text
        ' TempShowScrollBars is brought in line with the value just applied, as it was at load.
        Main.ShowScrollBars = Me.CheckBox40.Checked
        TempShowScrollBars = Main.ShowScrollBars
        ' Colour names go back through Color.FromName, the reverse of the text set at load.
        Main.DisplayForeColor = Color.FromName(Me.ComboBox1.Text)
        Main.DisplayBackColor = Color.FromName(Me.ComboBox2.Text)
        Main.DisplayActiveBorderColor = Color.FromName(Me.ComboBox3.Text)
        Main.DisplayActiveBackColor = Color.FromName(Me.ComboBox21.Text)
        Main.DisplayActiveForeColor = Color.FromName(Me.MyColorComboBox1.Text)
        Main.AudioScopeColor = Color.FromName(Me.ComboBox7.Text)
        Main.KeyColor = Color.FromName(Me.ComboBox10.Text)
        Main.BandScopeSquelchColor = Color.FromName(Me.ComboBox17.Text)
        Main.BandScopeTextColor = Color.FromName(Me.ComboBox19.Text)
        Main.BandScopeForeColor = Color.FromName(Me.ComboBox16.Text)
        Main.BandScopeBackColor = Color.FromName(Me.ComboBox18.Text)
        Main.ChangeCCLoad = Me.CheckBox25.Checked
        Main.ChangeCCExit = IndexOr(Me.ComboBox23, Main.ChangeCCExit)
        Main.MuteCharacteristics = IndexOr(Me.ComboBox20, Main.MuteCharacteristics)
        Main.MouseWheelScroll = IndexOr(Me.ComboBox9, Main.MouseWheelScroll)
        ' The period lists are stored as their entry text, such as "12 Hours".
        Main.HistoryGridLoop = Me.ComboBox6.Text
        Main.HistoryAutoSort = Me.CheckBox21.Checked
        ' With no entries in the UID lists, the stored column choices are kept.
        Main.HistoryUIDColumn = IndexOr(Me.ComboBox13, Main.HistoryUIDColumn)
        Main.RecordUIDColumn = IndexOr(Me.ComboBox26, Main.RecordUIDColumn)
        Main.RssiMeterBars = Me.CheckBox36.Checked
        Main.DisableLoggingHistory = Me.CheckBox46.Checked
        Main.ResetHitCounterHistory = Me.CheckBox41.Checked
        Main.WebhookEnable = Me.DmCheckBox2.Checked
        Main.WebhookURL = Me.DmTextBox1.Text
        Main.HistoryGridLogToFile = Me.CheckBox15.Checked
        Main.UIDGridLogToFile = Me.CheckBox49.Checked
        Main.FTOGridLogToFile = Me.CheckBox50.Checked
        Main.RecorderGridLogToFile = Me.CheckBox51.Checked
        Main.ToFileDelimiter = IndexOr(Me.ComboBox31, Main.ToFileDelimiter)
        Main.ToFileCustomDelimiter = Me.TextBox10.Text
        Main.ToFileDontPadTrailingSpaces = Me.CheckBox54.Checked
        Main.ResetHitCounterUID = Me.CheckBox3.Checked
        Main.FTOGridLoop = Me.ComboBox28.Text
        Main.FTOAutoSort = Me.CheckBox33.Checked
        Main.DisableLoggingFTO = Me.CheckBox48.Checked
        Main.ResetHitCounterFTO = Me.CheckBox52.Checked
        Main.RecordingOrganize = Me.TextBox1.Text
        Main.RecordingFolder = TempRecordingFolder
        Main.RecordCustomFormat = Me.TextBox2.Text
        Main.RecordingUIDOrganize = Me.TextBox11.Text
        Main.RecordingUIDFolder = TempRecordingUIDFolder
        Main.SDSProfileLocation = TempSDSProfileLocation
        Main.RecordUIDCustomFormat = Me.TextBox12.Text
        ' Joined with a colon, the form FrmOptions_Load parses: 3 and 12 give "3:12".
        Main.RecordGridLoop = Me.ComboBox5.Text & ":" & Me.ComboBox15.Text
        Main.RecordAutoSort = Me.CheckBox23.Checked
        Main.RecordTime = Me.ComboBox8.Text
        Main.PreRecordTime = Me.ComboBox11.Text
        Main.IconType = Me.ComboBox4.Text
        Main.ShowActivityIcon = Me.CheckBox26.Checked
        Main.RecTagMp3TIT2Tag = Me.TextBox4.Text
        Main.RecTagMp3TPE1Tag = Me.TextBox5.Text
        Main.RecTagMp3TPE2Tag = Me.TextBox6.Text
        Main.RecTagMp3LyricsOn = Me.CheckBox43.Checked
        Main.RecTagMp3LyricsTag = Me.TextBox7.Text
        Main.RecTagMp3PrependElapsedTime = Me.CheckBox44.Checked
        Main.RecTagMp3EachSecTime = Me.CheckBox45.Checked
        Main.RecTagWavINAMTag = Me.TextBox8.Text
        Main.RecTagWavIARTTag = Me.TextBox9.Text
        Main.UseAlertLightorServicesCodesBackColors = IndexOr(Me.ComboBox30, Main.UseAlertLightorServicesCodesBackColors)
        Main.UseAlertLightorServicesCodesForeColors = IndexOr(Me.DmComboBox1, Main.UseAlertLightorServicesCodesForeColors)
        ' The edited colour lists go back to Main, in the reverse argument order of the load.
        CopyList_String2Elements(TempAlertColorsList, Main.AlertColorsList)
        CopyList_String2Elements(TempServicesCodesColorsList, Main.ServicesCodesColorsList)
        Main.WaterfallBar = Me.CheckBox9.Checked
        Main.WaterfallTypeTest = IndexOr(Me.ComboBox39, Main.WaterfallTypeTest)
        Main.WaterfallColors = IndexOr(Me.ComboBox40, Main.WaterfallColors)
        Main.WaterfallLineColor = Color.FromName(Me.ComboBox41.Text)
        Main.WaterfallPointerColor = Color.FromName(Me.ComboBox42.Text)
        Main.WaterfallColorMode = IndexOr(Me.ComboBox43, Main.WaterfallColorMode)
        Main.WaterfallDisplayColorChart = Me.CheckBox19.Checked
        Main.WaterfallPointerMode = IndexOr(Me.ComboBox44, Main.WaterfallPointerMode)
        Main.RecorderUIDLoggingOnly = Me.DmCheckBox1.Checked
        ' HideColumns starts from each mask as loaded and changes only the bits of the columns its
        ' list shows.
        Main.HistoryHideColumns = HideColumns(Me.CheckedListBox1, TempHistoryHideColumns)
        Main.RecorderHideColumns = HideColumns(Me.CheckedListBox2, TempRecorderHideColumns)
        Main.UIDHideColumns = HideColumns(Me.CheckedListBox3, TempUIDHideColumns)
        Main.FTOHideColumns = HideColumns(Me.CheckedListBox4, TempFTOHideColumns)
        Main.DisplayDisableMouseClick = Me.DmCheckBox5.Checked
        Main.DisplayDisableMouseDoubleClick = Me.DmCheckBox6.Checked
        Main.DisplayDisableMouseWheel = Me.DmCheckBox7.Checked
        Main.HideHistoryLoggingControls = Me.DmCheckBox8.Checked
        Main.HideFTOLoggingControls = Me.DmCheckBox9.Checked
        Main.HideRecorderControls = Me.DmCheckBox10.Checked
        Main.HideUIDRecorderControls = Me.DmCheckBox11.Checked
        Main.KeysKnobsDisable = IndexOr(Me.DmComboBox2, Main.KeysKnobsDisable)
        ' Stores the open tab, as FormClosing also does.
        Main.OptionsSelectedIndex = Me.TabControl1.SelectedIndex
        ' The display holds its own font and activity border, the ones this dialog shows.
        If Main.VirtualScanner1 IsNot Nothing Then
            ' An empty font box leaves the display's font as it is.
            If Me.ComboBox14.Text <> String.Empty Then Main.VirtualScanner1.Display1.SetFont = Me.ComboBox14.Text
            ' The border colour just copied to Main also goes to the display, which is where
            ' FillActivityDisplay reads it the next time the dialog opens.
            Main.VirtualScanner1.Display1.DisplayActiveBorderColor = Main.DisplayActiveBorderColor
        End If
        ' The main form's log controls and grid columns are refreshed only when the main form
        ' exists.
        If Main.fMain IsNot Nothing Then
            Main.fMain.ShowLogControls()
            Try
                RadioSpecific.SetGridVisibles2()
            Catch ex As Exception
                ' A grid that lacks one of the listed columns keeps its columns as they are.
            End Try
        End If
        ' Saved after every value above is in Main, so the options file holds what the dialog
        ' shows.
        Main.SaveOptions()
    End Sub

    ''' <summary>Reads the display colours of the Sentinel profile.cfg in its folder again.</summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        General.ReadSDSProfileColors(True)
    End Sub

    ''' <summary>Sets the scanner's clock (DTM: daylight saving, date and time) to this computer's with the next poll.</summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        KEYtxPoll(FrmMain.ClockCommand())
    End Sub

    ''' <summary>A list's selection, or Value when nothing is selected.</summary>
    Private Shared Function IndexOr(List As ComboBox, Value As Integer) As Integer
        ' SelectedIndex 2 returns 2, and -1 returns Value.
        Return If(List.SelectedIndex > -1, List.SelectedIndex, Value)
    End Function

    ''' <summary>
    ''' The hide mask with each listed column's bit set when it is checked and cleared when not;
    ''' the bits of columns this model does not list stay as they were.
    ''' </summary>
    Private Shared Function HideColumns(List As CheckedListBox, Mask As Integer) As Integer
        ' Mask 6 (binary 0110), an unchecked item with Count 2 and a checked item with Count 8
        ' give 6 And Not 2 = 4, then 4 Or 8 = 12. The bit 4 of an unlisted column is kept.
        For i As Integer = 0 To List.Items.Count - 1
            ' The list holds the GridColumns objects FrmOptions_Load added, so each item casts
            ' back to that type.
            Dim Column As GridColumns = CType(List.Items(i), GridColumns)
            If List.GetItemChecked(i) Then Mask = Mask Or Column.Count Else Mask = Mask And Not Column.Count
        Next
        Return Mask
    End Function

    ''' <summary>The "Browse" buttons: the folders of the history log, the recordings, the UID recordings and the Sentinel profile.</summary>
    Private Sub Button81_Click(sender As Object, e As EventArgs) Handles Button81.Click, Button4.Click, Button10.Click, Button8.Click
        ' The Else branch serves Button8, the SDS profile folder.
        Dim Folder As String
        If sender Is Me.Button81 Then
            Folder = TempHistoryFolder
        ElseIf sender Is Me.Button4 Then
            Folder = TempRecordingFolder
        ElseIf sender Is Me.Button10 Then
            Folder = TempRecordingUIDFolder
        Else
            Folder = TempSDSProfileLocation
        End If
        ' The dialog starts in the pending folder and is captioned with the clicked button's text;
        ' Using disposes of it afterwards.
        Using Dialog As New FolderBrowserDialog With {.Description = CType(sender, Button).Text, .SelectedPath = Folder, .ShowNewFolderButton = True}
            ' Cancel leaves the pending folder unchanged.
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Folder = Dialog.SelectedPath
        End Using
        ' Folders are kept with a trailing separator: C:\Rec becomes C:\Rec\, while C:\ already
        ' ends in one and stays as it is.
        If Not Folder.EndsWith(IO.Path.DirectorySeparatorChar) Then Folder &= IO.Path.DirectorySeparatorChar
        ' Only the pending field changes here; ApplyOptions commits it to Main.
        If sender Is Me.Button81 Then
            TempHistoryFolder = Folder
        ElseIf sender Is Me.Button4 Then
            TempRecordingFolder = Folder
        ElseIf sender Is Me.Button10 Then
            TempRecordingUIDFolder = Folder
        Else
            TempSDSProfileLocation = Folder
        End If
    End Sub
End Class
