' Edits a six-group band plan that arrives in the form's Tag as a comma-separated record, and
' returns the edited record through the same Tag. On load the record is split into data. Its first
' two fields are kept aside, and the other 24 fill six groups of four controls: two frequency
' boxes formatted by FormatFreq, a spacing combo shown in "K" form, and a plain text box. Saving
' rebuilds the 24 values in the same order, turning spacings back into raw numbers and passing
' frequencies through FormatFreq2. It then prefixes the two kept fields, adding a STD, SPL or
' CUSTOM token when the first field is CBP. Option Compare Text makes the = string tests in this
' form, such as the CBP check and the empty-text checks, ignore case, while String.Replace stays
' case-sensitive.
Option Compare Text

Public Class FrmBandPlan_B
    ''' <summary>
    ''' Fields of the incoming record as split by InitializeControls. Button2 reads data(0) and
    ''' data(1) back when building the result, so it relies on the form having loaded first.
    ''' </summary>
    Dim data() As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The caller must place the record in Tag before the form loads, because InitializeControls
    ''' reads it and then clears it.
    ''' </summary>
    Private Sub FrmBandPlan_B_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        Call InitializeControls()
    End Sub

    ''' <summary>
    ''' Expects 26 fields: two leading fields that are only echoed on save, then six groups of four
    ''' at indexes 2–5, 6–9, 10–13, 14–17, 18–21 and 22–25. Each group fills two frequency boxes, a
    ''' spacing combo and a text box, in that order. Button2 and Button3 use the same order.
    ''' </summary>
    Private Sub InitializeControls()
        ' The 32 spacing choices offered in every combo. Each one is a target of the Replace
        ' chains below, and its raw form is the shown number times 100, so "12.5K" is stored as
        ' "1250" and "100.0K" as "10000".
        Dim BandPlanOffsets() As String = {"5.0K", "6.25K", "10.0K", "12.5K", "15.0K", "18.75K", "20.0K", "25.0K", "30.0K", "31.25K", "35.0K", "37.5K", "40.0K", "43.75K", "45.0K", "50.0K", "55.0K", "56.25K", "60.0K", "62.5K", "65.0K", "68.75K", "70.0K", "75.0K", "80.0K", "81.25K", "85.0K", "87.5K", "90.0K", "93.75K", "95.0K", "100.0K"}
        data = CStr(Me.Tag).Split(CChar(","))
        ' Cleared at once, so Tag only holds a result when Button2 writes one. Closing any other
        ' way hands the caller an empty Tag.
        Me.Tag = String.Empty
        ' When the split does not give exactly 26 fields, the record is replaced with defaults
        ' from DMADefaults.GetMCPDefaults2. This happens only while RadioButton1 is hidden; with
        ' it visible, the split record is used as it stands.
        If data Is Nothing OrElse Not data.Length = 26 Then
            If Not RadioButton1.Visible Then data = DMADefaults.GetMCPDefaults2().Split(CChar(","))
        End If
        ' All six spacing combos share the same list; the Text assignments below may still show
        ' values that are not in it.
        ComboBoxBP3.Items.AddRange(BandPlanOffsets)
        ComboBoxBP7.Items.AddRange(BandPlanOffsets)
        ComboBoxBP11.Items.AddRange(BandPlanOffsets)
        ComboBoxBP15.Items.AddRange(BandPlanOffsets)
        ComboBoxBP19.Items.AddRange(BandPlanOffsets)
        ComboBoxBP23.Items.AddRange(BandPlanOffsets)
        ' Frequencies go through FormatFreq for display, and Button2 passes the edited text
        ' through FormatFreq2 before saving.
        TextBoxBP1.Text = FormatFreq(data(2))
        TextBoxBP2.Text = FormatFreq(data(3))
        ' Converts the raw spacing to list form, trying numbers that contain other patterns first.
        ' "10000" must come before "1000", or it would become "10.0K0", and "6250" must come
        ' before "625" for the same reason. For example, "1250" matches none of the earlier
        ' patterns and becomes "12.5K". A raw value not in the table, such as "1200", is shown
        ' unchanged. The same chain is repeated for every group.
        ComboBoxBP3.Text = data(4).Replace("10000", "100.0K").Replace("9500", "95.0K").Replace("9375", "93.75K").Replace("9000", "90.0K").Replace("8750", "87.5K").Replace("8500", "85.0K").Replace("8125", "81.25K").Replace("8000", "80.0K").Replace("7500", "75.0K").Replace("7000", "70.0K").Replace("6875", "68.75K").Replace("6500", "65.0K").Replace("6250", "62.5K").Replace("6000", "60.0K").Replace("5625", "56.25K").Replace("5500", "55.0K").Replace("5000", "50.0K").Replace("4500", "45.0K").Replace("4375", "43.75K").Replace("4000", "40.0K").Replace("3750", "37.5K").Replace("3500", "35.0K").Replace("3125", "31.25K").Replace("3000", "30.0K").Replace("2500", "25.0K").Replace("2000", "20.0K").Replace("1875", "18.75K").Replace("1500", "15.0K").Replace("1250", "12.5K").Replace("1000", "10.0K").Replace("625", "6.25K").Replace("500", "5.0K")
        ' The fourth field of each group is shown and saved without any conversion.
        TextBoxBP4.Text = data(5)
        TextBoxBP5.Text = FormatFreq(data(6))
        TextBoxBP6.Text = FormatFreq(data(7))
        ' Same raw-to-list conversion as the first group, applied to field 8.
        ComboBoxBP7.Text = data(8).Replace("10000", "100.0K").Replace("9500", "95.0K").Replace("9375", "93.75K").Replace("9000", "90.0K").Replace("8750", "87.5K").Replace("8500", "85.0K").Replace("8125", "81.25K").Replace("8000", "80.0K").Replace("7500", "75.0K").Replace("7000", "70.0K").Replace("6875", "68.75K").Replace("6500", "65.0K").Replace("6250", "62.5K").Replace("6000", "60.0K").Replace("5625", "56.25K").Replace("5500", "55.0K").Replace("5000", "50.0K").Replace("4500", "45.0K").Replace("4375", "43.75K").Replace("4000", "40.0K").Replace("3750", "37.5K").Replace("3500", "35.0K").Replace("3125", "31.25K").Replace("3000", "30.0K").Replace("2500", "25.0K").Replace("2000", "20.0K").Replace("1875", "18.75K").Replace("1500", "15.0K").Replace("1250", "12.5K").Replace("1000", "10.0K").Replace("625", "6.25K").Replace("500", "5.0K")
        TextBoxBP8.Text = data(9)
        TextBoxBP9.Text = FormatFreq(data(10))
        TextBoxBP10.Text = FormatFreq(data(11))
        ComboBoxBP11.Text = data(12).Replace("10000", "100.0K").Replace("9500", "95.0K").Replace("9375", "93.75K").Replace("9000", "90.0K").Replace("8750", "87.5K").Replace("8500", "85.0K").Replace("8125", "81.25K").Replace("8000", "80.0K").Replace("7500", "75.0K").Replace("7000", "70.0K").Replace("6875", "68.75K").Replace("6500", "65.0K").Replace("6250", "62.5K").Replace("6000", "60.0K").Replace("5625", "56.25K").Replace("5500", "55.0K").Replace("5000", "50.0K").Replace("4500", "45.0K").Replace("4375", "43.75K").Replace("4000", "40.0K").Replace("3750", "37.5K").Replace("3500", "35.0K").Replace("3125", "31.25K").Replace("3000", "30.0K").Replace("2500", "25.0K").Replace("2000", "20.0K").Replace("1875", "18.75K").Replace("1500", "15.0K").Replace("1250", "12.5K").Replace("1000", "10.0K").Replace("625", "6.25K").Replace("500", "5.0K")
        TextBoxBP12.Text = data(13)
        TextBoxBP13.Text = FormatFreq(data(14))
        TextBoxBP14.Text = FormatFreq(data(15))
        ComboBoxBP15.Text = data(16).Replace("10000", "100.0K").Replace("9500", "95.0K").Replace("9375", "93.75K").Replace("9000", "90.0K").Replace("8750", "87.5K").Replace("8500", "85.0K").Replace("8125", "81.25K").Replace("8000", "80.0K").Replace("7500", "75.0K").Replace("7000", "70.0K").Replace("6875", "68.75K").Replace("6500", "65.0K").Replace("6250", "62.5K").Replace("6000", "60.0K").Replace("5625", "56.25K").Replace("5500", "55.0K").Replace("5000", "50.0K").Replace("4500", "45.0K").Replace("4375", "43.75K").Replace("4000", "40.0K").Replace("3750", "37.5K").Replace("3500", "35.0K").Replace("3125", "31.25K").Replace("3000", "30.0K").Replace("2500", "25.0K").Replace("2000", "20.0K").Replace("1875", "18.75K").Replace("1500", "15.0K").Replace("1250", "12.5K").Replace("1000", "10.0K").Replace("625", "6.25K").Replace("500", "5.0K")
        TextBoxBP16.Text = data(17)
        TextBoxBP17.Text = FormatFreq(data(18))
        TextBoxBP18.Text = FormatFreq(data(19))
        ' Same conversion for field 20; groups five and six follow the identical pattern.
        ComboBoxBP19.Text = data(20).Replace("10000", "100.0K").Replace("9500", "95.0K").Replace("9375", "93.75K").Replace("9000", "90.0K").Replace("8750", "87.5K").Replace("8500", "85.0K").Replace("8125", "81.25K").Replace("8000", "80.0K").Replace("7500", "75.0K").Replace("7000", "70.0K").Replace("6875", "68.75K").Replace("6500", "65.0K").Replace("6250", "62.5K").Replace("6000", "60.0K").Replace("5625", "56.25K").Replace("5500", "55.0K").Replace("5000", "50.0K").Replace("4500", "45.0K").Replace("4375", "43.75K").Replace("4000", "40.0K").Replace("3750", "37.5K").Replace("3500", "35.0K").Replace("3125", "31.25K").Replace("3000", "30.0K").Replace("2500", "25.0K").Replace("2000", "20.0K").Replace("1875", "18.75K").Replace("1500", "15.0K").Replace("1250", "12.5K").Replace("1000", "10.0K").Replace("625", "6.25K").Replace("500", "5.0K")
        TextBoxBP20.Text = data(21)
        TextBoxBP21.Text = FormatFreq(data(22))
        TextBoxBP22.Text = FormatFreq(data(23))
        ComboBoxBP23.Text = data(24).Replace("10000", "100.0K").Replace("9500", "95.0K").Replace("9375", "93.75K").Replace("9000", "90.0K").Replace("8750", "87.5K").Replace("8500", "85.0K").Replace("8125", "81.25K").Replace("8000", "80.0K").Replace("7500", "75.0K").Replace("7000", "70.0K").Replace("6875", "68.75K").Replace("6500", "65.0K").Replace("6250", "62.5K").Replace("6000", "60.0K").Replace("5625", "56.25K").Replace("5500", "55.0K").Replace("5000", "50.0K").Replace("4500", "45.0K").Replace("4375", "43.75K").Replace("4000", "40.0K").Replace("3750", "37.5K").Replace("3500", "35.0K").Replace("3125", "31.25K").Replace("3000", "30.0K").Replace("2500", "25.0K").Replace("2000", "20.0K").Replace("1875", "18.75K").Replace("1500", "15.0K").Replace("1250", "12.5K").Replace("1000", "10.0K").Replace("625", "6.25K").Replace("500", "5.0K")
        TextBoxBP24.Text = data(25)
        ' Empty fields, such as those from an empty raw value or an all-empty default record, fall
        ' back to a "25.0K" spacing and "0". Button2 then saves "25.0K" as "2500".
        If ComboBoxBP3.Text = String.Empty Then ComboBoxBP3.Text = "25.0K"
        If TextBoxBP4.Text = String.Empty Then TextBoxBP4.Text = "0"
        If ComboBoxBP7.Text = String.Empty Then ComboBoxBP7.Text = "25.0K"
        If TextBoxBP8.Text = String.Empty Then TextBoxBP8.Text = "0"
        If ComboBoxBP11.Text = String.Empty Then ComboBoxBP11.Text = "25.0K"
        If TextBoxBP12.Text = String.Empty Then TextBoxBP12.Text = "0"
        If ComboBoxBP15.Text = String.Empty Then ComboBoxBP15.Text = "25.0K"
        If TextBoxBP16.Text = String.Empty Then TextBoxBP16.Text = "0"
        If ComboBoxBP19.Text = String.Empty Then ComboBoxBP19.Text = "25.0K"
        If TextBoxBP20.Text = String.Empty Then TextBoxBP20.Text = "0"
        If ComboBoxBP23.Text = String.Empty Then ComboBoxBP23.Text = "25.0K"
        If TextBoxBP24.Text = String.Empty Then TextBoxBP24.Text = "0"
    End Sub

    ''' <summary>
    ''' Turns all 24 inputs on or off together, leaving the buttons and radios untouched. The radio
    ''' handler calls it so that only CUSTOM leaves the values editable.
    ''' </summary>
    Private Sub ControlsEnabled(Enabled As Boolean)
        TextBoxBP1.Enabled = Enabled
        TextBoxBP2.Enabled = Enabled
        ComboBoxBP3.Enabled = Enabled
        TextBoxBP4.Enabled = Enabled
        TextBoxBP5.Enabled = Enabled
        TextBoxBP6.Enabled = Enabled
        ComboBoxBP7.Enabled = Enabled
        TextBoxBP8.Enabled = Enabled
        TextBoxBP9.Enabled = Enabled
        TextBoxBP10.Enabled = Enabled
        ComboBoxBP11.Enabled = Enabled
        TextBoxBP12.Enabled = Enabled
        TextBoxBP13.Enabled = Enabled
        TextBoxBP14.Enabled = Enabled
        ComboBoxBP15.Enabled = Enabled
        TextBoxBP16.Enabled = Enabled
        TextBoxBP17.Enabled = Enabled
        TextBoxBP18.Enabled = Enabled
        ComboBoxBP19.Enabled = Enabled
        TextBoxBP20.Enabled = Enabled
        TextBoxBP21.Enabled = Enabled
        TextBoxBP22.Enabled = Enabled
        ComboBoxBP23.Enabled = Enabled
        TextBoxBP24.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Closes without writing Tag, so the caller receives the empty Tag set during load.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' Collects the 24 values in the load order, comma-separated, with no comma after the last
        ' one. The two leading fields are added further down.
        Dim BandPlan As New System.Text.StringBuilder
        ' FormatFreq2 converts the displayed frequency text back to the stored form read at load.
        BandPlan.Append(FormatFreq2(TextBoxBP1.Text) & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP2.Text) & ",")
        ' Reverses the load mapping, so "25.0K" becomes "2500". Compound entries such as "95.0K"
        ' and "56.25K" are listed before "5.0K" and "6.25K". Text that matches no list entry,
        ' including a number typed into the combo, is saved as typed.
        BandPlan.Append(ComboBoxBP3.Text.Replace("100.0K", "10000").Replace("95.0K", "9500").Replace("93.75K", "9375").Replace("90.0K", "9000").Replace("87.5K", "8750").Replace("85.0K", "8500").Replace("81.25K", "8125").Replace("80.0K", "8000").Replace("75.0K", "7500").Replace("70.0K", "7000").Replace("68.75K", "6875").Replace("65.0K", "6500").Replace("62.5K", "6250").Replace("60.0K", "6000").Replace("56.25K", "5625").Replace("55.0K", "5500").Replace("50.0K", "5000").Replace("45.0K", "4500").Replace("43.75K", "4375").Replace("40.0K", "4000").Replace("37.5K", "3750").Replace("35.0K", "3500").Replace("31.25K", "3125").Replace("30.0K", "3000").Replace("25.0K", "2500").Replace("20.0K", "2000").Replace("18.75K", "1875").Replace("15.0K", "1500").Replace("12.5K", "1250").Replace("10.0K", "1000").Replace("6.25K", "625").Replace("5.0K", "500") & ",")
        ' The plain fourth field is copied as typed.
        BandPlan.Append(TextBoxBP4.Text & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP5.Text) & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP6.Text) & ",")
        BandPlan.Append(ComboBoxBP7.Text.Replace("100.0K", "10000").Replace("95.0K", "9500").Replace("93.75K", "9375").Replace("90.0K", "9000").Replace("87.5K", "8750").Replace("85.0K", "8500").Replace("81.25K", "8125").Replace("80.0K", "8000").Replace("75.0K", "7500").Replace("70.0K", "7000").Replace("68.75K", "6875").Replace("65.0K", "6500").Replace("62.5K", "6250").Replace("60.0K", "6000").Replace("56.25K", "5625").Replace("55.0K", "5500").Replace("50.0K", "5000").Replace("45.0K", "4500").Replace("43.75K", "4375").Replace("40.0K", "4000").Replace("37.5K", "3750").Replace("35.0K", "3500").Replace("31.25K", "3125").Replace("30.0K", "3000").Replace("25.0K", "2500").Replace("20.0K", "2000").Replace("18.75K", "1875").Replace("15.0K", "1500").Replace("12.5K", "1250").Replace("10.0K", "1000").Replace("6.25K", "625").Replace("5.0K", "500") & ",")
        BandPlan.Append(TextBoxBP8.Text & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP9.Text) & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP10.Text) & ",")
        BandPlan.Append(ComboBoxBP11.Text.Replace("100.0K", "10000").Replace("95.0K", "9500").Replace("93.75K", "9375").Replace("90.0K", "9000").Replace("87.5K", "8750").Replace("85.0K", "8500").Replace("81.25K", "8125").Replace("80.0K", "8000").Replace("75.0K", "7500").Replace("70.0K", "7000").Replace("68.75K", "6875").Replace("65.0K", "6500").Replace("62.5K", "6250").Replace("60.0K", "6000").Replace("56.25K", "5625").Replace("55.0K", "5500").Replace("50.0K", "5000").Replace("45.0K", "4500").Replace("43.75K", "4375").Replace("40.0K", "4000").Replace("37.5K", "3750").Replace("35.0K", "3500").Replace("31.25K", "3125").Replace("30.0K", "3000").Replace("25.0K", "2500").Replace("20.0K", "2000").Replace("18.75K", "1875").Replace("15.0K", "1500").Replace("12.5K", "1250").Replace("10.0K", "1000").Replace("6.25K", "625").Replace("5.0K", "500") & ",")
        BandPlan.Append(TextBoxBP12.Text & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP13.Text) & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP14.Text) & ",")
        BandPlan.Append(ComboBoxBP15.Text.Replace("100.0K", "10000").Replace("95.0K", "9500").Replace("93.75K", "9375").Replace("90.0K", "9000").Replace("87.5K", "8750").Replace("85.0K", "8500").Replace("81.25K", "8125").Replace("80.0K", "8000").Replace("75.0K", "7500").Replace("70.0K", "7000").Replace("68.75K", "6875").Replace("65.0K", "6500").Replace("62.5K", "6250").Replace("60.0K", "6000").Replace("56.25K", "5625").Replace("55.0K", "5500").Replace("50.0K", "5000").Replace("45.0K", "4500").Replace("43.75K", "4375").Replace("40.0K", "4000").Replace("37.5K", "3750").Replace("35.0K", "3500").Replace("31.25K", "3125").Replace("30.0K", "3000").Replace("25.0K", "2500").Replace("20.0K", "2000").Replace("18.75K", "1875").Replace("15.0K", "1500").Replace("12.5K", "1250").Replace("10.0K", "1000").Replace("6.25K", "625").Replace("5.0K", "500") & ",")
        BandPlan.Append(TextBoxBP16.Text & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP17.Text) & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP18.Text) & ",")
        BandPlan.Append(ComboBoxBP19.Text.Replace("100.0K", "10000").Replace("95.0K", "9500").Replace("93.75K", "9375").Replace("90.0K", "9000").Replace("87.5K", "8750").Replace("85.0K", "8500").Replace("81.25K", "8125").Replace("80.0K", "8000").Replace("75.0K", "7500").Replace("70.0K", "7000").Replace("68.75K", "6875").Replace("65.0K", "6500").Replace("62.5K", "6250").Replace("60.0K", "6000").Replace("56.25K", "5625").Replace("55.0K", "5500").Replace("50.0K", "5000").Replace("45.0K", "4500").Replace("43.75K", "4375").Replace("40.0K", "4000").Replace("37.5K", "3750").Replace("35.0K", "3500").Replace("31.25K", "3125").Replace("30.0K", "3000").Replace("25.0K", "2500").Replace("20.0K", "2000").Replace("18.75K", "1875").Replace("15.0K", "1500").Replace("12.5K", "1250").Replace("10.0K", "1000").Replace("6.25K", "625").Replace("5.0K", "500") & ",")
        BandPlan.Append(TextBoxBP20.Text & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP21.Text) & ",")
        BandPlan.Append(FormatFreq2(TextBoxBP22.Text) & ",")
        BandPlan.Append(ComboBoxBP23.Text.Replace("100.0K", "10000").Replace("95.0K", "9500").Replace("93.75K", "9375").Replace("90.0K", "9000").Replace("87.5K", "8750").Replace("85.0K", "8500").Replace("81.25K", "8125").Replace("80.0K", "8000").Replace("75.0K", "7500").Replace("70.0K", "7000").Replace("68.75K", "6875").Replace("65.0K", "6500").Replace("62.5K", "6250").Replace("60.0K", "6000").Replace("56.25K", "5625").Replace("55.0K", "5500").Replace("50.0K", "5000").Replace("45.0K", "4500").Replace("43.75K", "4375").Replace("40.0K", "4000").Replace("37.5K", "3750").Replace("35.0K", "3500").Replace("31.25K", "3125").Replace("30.0K", "3000").Replace("25.0K", "2500").Replace("20.0K", "2000").Replace("18.75K", "1875").Replace("15.0K", "1500").Replace("12.5K", "1250").Replace("10.0K", "1000").Replace("6.25K", "625").Replace("5.0K", "500") & ",")
        ' The last value has no trailing comma, keeping the field count exact.
        BandPlan.Append(TextBoxBP24.Text)
        ' Only CBP records get a mode token inserted after the two leading fields, so their result
        ' has 27 fields, while other records keep the 26-field layout. If none of the three radios
        ' is checked, Tag stays as the empty string set on load.
        If data(0) = "CBP" Then
            If RadioButton1.Checked Then
                ' STD mode.
                Me.Tag = data(0) & "," & data(1) & ",STD," & BandPlan.ToString
            ElseIf RadioButton2.Checked Then
                ' SPL mode.
                Me.Tag = data(0) & "," & data(1) & ",SPL," & BandPlan.ToString
            ElseIf RadioButton3.Checked Then
                ' CUSTOM mode; the only mode in which the radio handler leaves the inputs
                ' editable.
                Me.Tag = data(0) & "," & data(1) & ",CUSTOM," & BandPlan.ToString
            End If
        Else
            ' Non-CBP records keep the same 26-field layout that InitializeControls reads.
            Me.Tag = data(0) & "," & data(1) & "," & BandPlan.ToString
        End If
        ' Tag is written before closing, so the caller can read the result once the form has
        ' closed.
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' Passes the current text of all 24 controls, in load order, to
        ' DynamicDatabase_C.CalculateUpperFrequencies_C. The spacings are passed in "K" list form,
        ' not as the raw numbers Button2 saves, and frequencies are passed without FormatFreq2.
        Call DynamicDatabase_C.CalculateUpperFrequencies_C(TextBoxBP1.Text, TextBoxBP2.Text, ComboBoxBP3.Text, TextBoxBP4.Text, TextBoxBP5.Text, TextBoxBP6.Text, ComboBoxBP7.Text, TextBoxBP8.Text, TextBoxBP9.Text, TextBoxBP10.Text, ComboBoxBP11.Text, TextBoxBP12.Text, TextBoxBP13.Text, TextBoxBP14.Text, ComboBoxBP15.Text, TextBoxBP16.Text, TextBoxBP17.Text, TextBoxBP18.Text, ComboBoxBP19.Text, TextBoxBP20.Text, TextBoxBP21.Text, TextBoxBP22.Text, ComboBoxBP23.Text, TextBoxBP24.Text)

    End Sub

    ''' <summary>
    ''' One handler serves all three radios. CheckedChanged fires on both the button being cleared
    ''' and the one being checked, so it runs twice per switch. It reads the current state each
    ''' time, so the outcome is the same. While RadioButton1 is hidden, enabling is left alone. STD
    ''' and SPL lock the inputs and CUSTOM unlocks them.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged
        If Not RadioButton1.Visible Then Exit Sub
        If RadioButton1.Checked Then
            Call ControlsEnabled(False)
        ElseIf RadioButton2.Checked Then
            Call ControlsEnabled(False)
        ElseIf RadioButton3.Checked Then
            Call ControlsEnabled(True)
        End If
    End Sub

End Class
