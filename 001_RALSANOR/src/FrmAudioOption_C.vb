Option Compare Text

''' <summary>
''' Picks a channel's audio type for the favourites grid: All, a CTCSS / DCS tone (or tone search)
''' with optional tone lockout, or a digital code (search, NAC, colour code, area, RAN or common
''' ID). Tag brings the stored value in ("TONE=C100.0,L=On", "NAC=1A", "ColorCode=3", ...); on OK
''' the grid reads the controls and stores the new value.
''' </summary>
Public Class FrmAudioOption_C

    Private Shared ReadOnly CTCSSTones() As String = {"67.0", "69.3", "71.9", "74.4", "77.0", "79.7", "82.5", "85.4", "88.5", "91.5",
        "94.8", "97.4", "100.0", "103.5", "107.2", "110.9", "114.8", "118.8", "123.0", "127.3", "131.8", "136.5", "141.3", "146.2",
        "151.4", "156.7", "159.8", "162.2", "165.5", "167.9", "171.3", "173.8", "177.3", "179.9", "183.5", "186.2", "189.9", "192.8",
        "196.6", "199.5", "203.5", "206.5", "210.7", "218.1", "225.7", "229.1", "233.6", "241.8", "250.3", "254.1"}

    Private Shared ReadOnly DCSCodes() As String = {"023", "025", "026", "031", "032", "036", "043", "047", "051", "053", "054", "065",
        "071", "072", "073", "074", "114", "115", "116", "122", "125", "131", "132", "134", "143", "145", "152", "155", "156", "162",
        "165", "172", "174", "205", "212", "223", "225", "226", "243", "244", "245", "246", "251", "252", "255", "261", "263", "265",
        "266", "271", "274", "306", "311", "315", "325", "331", "332", "343", "346", "351", "356", "364", "365", "371", "411", "412",
        "413", "423", "431", "432", "445", "446", "452", "454", "455", "462", "464", "465", "466", "503", "506", "516", "523", "526",
        "532", "546", "565", "606", "612", "624", "627", "631", "632", "654", "662", "664", "703", "712", "723", "731", "732", "734",
        "743", "754"}

    Private Sub FrmAudioOption_C_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ComboBox1.Items.AddRange(New String() {"All", "CTCSS/DCS", "Digital"})
        ComboBox2.Items.Add("Search")
        For Each Tone As String In CTCSSTones
            ComboBox2.Items.Add("CTCSS " & Tone & "Hz")
        Next
        For Each Code As String In DCSCodes
            ComboBox2.Items.Add("DCS " & Code)
        Next
        For i As Integer = 0 To &HFFF
            ComboBox3.Items.Add("NAC " & i.ToString("X3"))
        Next
        For i As Integer = 0 To 15
            ComboBox4.Items.Add("Color Code " & i)
        Next
        ComboBox5.Items.AddRange(New String() {"Area 0", "Area 1"})
        For i As Integer = 0 To 63
            ComboBox6.Items.Add("RAN " & i)
        Next
        For i As Integer = 0 To 15
            ComboBox7.Items.Add("Common ID " & i)
        Next
        ComboBox2.SelectedIndex = 0 : ComboBox3.SelectedIndex = 0 : ComboBox4.SelectedIndex = 0
        ComboBox5.SelectedIndex = 0 : ComboBox6.SelectedIndex = 0 : ComboBox7.SelectedIndex = 0
        RadioButton1.Checked = True

        ' The stored value is the form the grid writes back on OK.
        Dim Value As String = If(Tag Is Nothing OrElse IsDBNull(Tag), String.Empty, Tag.ToString.Trim)
        If Value = String.Empty Then
            ComboBox1.SelectedIndex = 0
        ElseIf Value.StartsWith("TONE=") Then
            ComboBox1.SelectedIndex = 1
            CheckBox1.Checked = Value.Contains(",L=On")
            Value = Value.Replace(",L=On", String.Empty)
            If Value.StartsWith("TONE=C") Then
                ComboBox2.SelectedItem = "CTCSS " & Value.Substring(6) & "Hz"
            ElseIf Value.StartsWith("TONE=D") Then
                ComboBox2.SelectedItem = "DCS " & Value.Substring(6)
            End If
        Else
            ComboBox1.SelectedIndex = 2
            Dim Parts() As String = Value.Split("="c)
            Dim Number As Integer
            If Parts.Length = 2 AndAlso Parts(1) <> "Srch" Then
                Select Case Parts(0)
                    Case "NAC"
                        If Integer.TryParse(Parts(1), Globalization.NumberStyles.HexNumber, Nothing, Number) Then ComboBox3.SelectedItem = "NAC " & Number.ToString("X3") : RadioButton2.Checked = True
                    Case "ColorCode"
                        ComboBox4.SelectedItem = "Color Code " & Parts(1) : RadioButton3.Checked = True
                    Case "Area"
                        ComboBox5.SelectedItem = "Area " & Parts(1) : RadioButton4.Checked = True
                    Case "RAN"
                        ComboBox6.SelectedItem = "RAN " & Parts(1) : RadioButton5.Checked = True
                    Case "CommonId"
                        ComboBox7.SelectedItem = "Common ID " & Parts(1) : RadioButton6.Checked = True
                End Select
            End If
        End If
        EnableControls()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        EnableControls()
    End Sub

    ''' <summary>
    ''' Only the controls of the chosen audio type can be changed.
    ''' </summary>
    Private Sub EnableControls()
        Dim Tone As Boolean = ComboBox1.SelectedIndex = 1
        Dim Digital As Boolean = ComboBox1.SelectedIndex = 2
        ComboBox2.Enabled = Tone
        CheckBox1.Enabled = Tone AndAlso ComboBox2.SelectedIndex > 0
        For Each Ctrl As Control In New Control() {RadioButton1, RadioButton2, RadioButton3, RadioButton4, RadioButton5, RadioButton6,
                                                   ComboBox3, ComboBox4, ComboBox5, ComboBox6, ComboBox7}
            Ctrl.Enabled = Digital
        Next
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        EnableControls()
    End Sub

End Class
