''' <summary>
''' Dialog for choosing a number tag as a favorites list, a system and a channel from cascading
''' combo boxes, or by picking a stored tag in ComboBox4. A change in ComboBox1 refills ComboBox2,
''' and a change in ComboBox2 refills ComboBox3. Choosing a stored tag drives all three through
''' SetComboBoxes. Entries come from Main.DynDB_B or Main.DynDB_C when a database is open, and are
''' plain numbers otherwise. Button2 sets Tag to True before closing, while Button1 leaves Tag
''' unset.
''' </summary>
Public Class FrmNumberTag_BC
    Public Sub New()
        InitializeComponent()
        Size = New System.Drawing.Size(600, 310)

        ' On the 600-wide form Wdth is 584. Each combo spans it minus its left margin on both
        ' sides, and the buttons sit 10 pixels either side of its middle, 292.
        Dim Wdth = Width - 16

        ComboBox1.Width = Wdth - ComboBox1.Left * 2
        ComboBox2.Width = ComboBox1.Width
        ComboBox3.Width = ComboBox1.Width
        ComboBox4.Width = ComboBox1.Width

        Button1.Left = CInt(Wdth / 2) - Button1.Width - 10
        Button2.Left = CInt(Wdth / 2) + 10

    End Sub

    Private Sub FrmNumberTag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)

        ' Detects whether any stored tag names a favorites list, so that a list in the other radio
        ' family's format can be cleared below.
        Dim Favorites As Boolean
        For Each NTag As String In Main.NumberTagsList
            If NTag.Contains("Favorites =") Then
                Favorites = True : Exit For
            End If
        Next

        Select Case Main._RadioType
            ' These radio types use favorites lists, so ComboBox1 is shown and filling it starts
            ' the cascade. Other types hide it and start from systems.
            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT, Main.RadioType.SDS100, Main.RadioType.SDS100E, Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS200E, Main.RadioType.USDS100, Main.RadioType.Whistler_WS1040, Main.RadioType.Whistler_WS1065, Main.RadioType.Whistler_TRX1, Main.RadioType.Whistler_TRX2
                Label1.Visible = True : ComboBox1.Visible = True
                If Not Favorites Then Main.NumberTagsList.Clear()
                PopulateComboboxFavorites()
            Case Else
                Label1.Visible = False : ComboBox1.Visible = False
                If Favorites Then Main.NumberTagsList.Clear()
                PopulateComboboxSystems()
        End Select

        ' Selecting index 0 raises SelectedIndexChanged, so the first stored tag is applied to the
        ' other combos at once.
        ComboBox4.Items.AddRange(Main.NumberTagsList.ToArray)
        If ComboBox4.Items.Count > 0 Then ComboBox4.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Tag = True

        Close()
    End Sub

    ' ComboBox 1 events
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        PopulateComboboxSystems()
    End Sub

    ' ComboBox 2 events
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        PopulateComboboxChannels()
    End Sub

    ' Combobox 1, 2, 3 events
    Private Sub ComboBox_1_2_3_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDownClosed, ComboBox2.DropDownClosed, ComboBox3.DropDownClosed
        ' After the user works a cascading list by hand, the stored-tag selection is cleared so
        ' ComboBox4 no longer shows a tag that may not match.
        ComboBox4.SelectedIndex = -1
    End Sub

    ' ComboBox 4 events
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        SetComboBoxes()
    End Sub

    Private Sub SetComboBoxes()
        ' Stored tags are comma-separated "Key = value" parts. When the parts come in favorites,
        ' system, channel order, each selection refills the next combo before that combo is
        ' searched. FindString matches a prefix and returns -1 when nothing matches.
        Dim List() As String = ComboBox4.Text.Split(",")
        For Each line As String In List
            If line.Contains("Favorites =") Then
                ComboBox1.SelectedIndex = ComboBox1.FindString(line.Replace("Favorites =", String.Empty).Trim)
            ElseIf line.Contains("System =") Then
                ComboBox2.SelectedIndex = ComboBox2.FindString(line.Replace("System =", String.Empty).Trim)
            ElseIf line.Contains("Channel =") Then
                ComboBox3.SelectedIndex = ComboBox3.FindString(line.Replace("Channel =", String.Empty).Trim)
            End If
        Next

        ' A combo left at -1 by a missing or unmatched part falls back to its first entry, which
        ' is usually "None".
        If ComboBox1.Items.Count > 0 AndAlso ComboBox1.SelectedIndex = -1 Then ComboBox1.SelectedIndex = 0
        If ComboBox2.Items.Count > 0 AndAlso ComboBox2.SelectedIndex = -1 Then ComboBox2.SelectedIndex = 0
        If ComboBox3.Items.Count > 0 AndAlso ComboBox3.SelectedIndex = -1 Then ComboBox3.SelectedIndex = 0
    End Sub

    '////////////////////////////////////////////////////////////////
    '// Functions
    '////////////////////////////////////////////////////////////////

    ' Populate Favorites ComboBox
    Private Sub PopulateComboboxFavorites()
        ' Placeholders "0" to "99" go to the database helper, and only entries containing " - "
        ' are listed, so untouched placeholders drop out. With no database, the bare numbers are
        ' offered.
        Dim Favorites(99) As String
        For i = 0 To 99
            Favorites(i) = i
        Next

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("None")

        If Main.DBOpen AndAlso Main.DynDB_C IsNot Nothing Then
            Main.DynDB_C.EnumerateTreeViewGetFavoritesNumberTags(Favorites)
            For Each Line As String In Favorites
                If Line.Contains(" - ") Then ComboBox1.Items.Add(Line)
            Next
        Else
            ComboBox1.Items.AddRange(Favorites)
        End If

        If ComboBox1.Items.Count > 0 AndAlso ComboBox1.SelectedIndex = -1 Then ComboBox1.SelectedIndex = 0
    End Sub

    ' Populate Systems ComboBox
    Private Sub PopulateComboboxSystems()
        ' Uses the same scheme with 1000 slots. DynDB_C needs a favorites text containing "-", so
        ' "None" falls through to plain numbers.
        Dim SysList(999) As String
        For i = 0 To 999
            SysList(i) = i
        Next

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("None")

        If Main.DBOpen AndAlso Main.DynDB_B IsNot Nothing Then
            Main.DynDB_B.EnumerateTreeViewGetSystemNumberTags(SysList)
            For Each Line As String In SysList
                If Line.Contains(" - ") Then ComboBox2.Items.Add(Line)
            Next
        ElseIf Main.DBOpen AndAlso Main.DynDB_C IsNot Nothing AndAlso ComboBox1.Text.Contains("-") Then
            Main.DynDB_C.EnumerateTreeViewGetSystemNumberTags(SysList, ComboBox1.Text)
            For Each Line As String In SysList
                If Line.Contains(" - ") Then ComboBox2.Items.Add(Line)
            Next
        Else
            ComboBox2.Items.AddRange(SysList)
        End If

        If ComboBox2.Items.Count > 0 AndAlso ComboBox2.SelectedIndex = -1 Then ComboBox2.SelectedIndex = 0
    End Sub

    ' Populate Channels ComboBox
    Private Sub PopulateComboboxChannels()
        ' These special system kinds get a single empty channel entry, left unselected here.
        If ComboBox2.Text.Contains("- Close Call") OrElse ComboBox2.Text.Contains("- Service Search -") OrElse ComboBox2.Text.Contains("- Custom Search -") Then
            ComboBox3.Items.Clear() : ComboBox3.Items.Add(String.Empty)
        Else
            Dim ChanList(999) As String
            For i = 0 To 999
                ChanList(i) = i
            Next

            ComboBox3.Items.Clear()
            ComboBox3.Items.Add("None")

            If ComboBox2.Text.StartsWith("None") OrElse Not Main.DBOpen Then
                ComboBox3.Items.AddRange(ChanList) : ComboBox3.SelectedIndex = 0
            Else
                ' If neither helper runs, every bare number is filtered out and only "None"
                ' remains at index 0.
                If Main.DynDB_B IsNot Nothing AndAlso ComboBox2.Text.Contains("-") Then
                    Main.DynDB_B.EnumerateTreeViewGetChannelNumberTags(ChanList, ComboBox2.Text)
                ElseIf Main.DynDB_C IsNot Nothing AndAlso ComboBox2.Text.Contains("-") Then
                    Main.DynDB_C.EnumerateTreeViewGetChannelNumberTags(ChanList, ComboBox1.Text, ComboBox2.Text)
                End If

                For Each Line As String In ChanList
                    If Line.Contains(" - ") Then ComboBox3.Items.Add(Line)
                Next

                ComboBox3.SelectedIndex = 0
            End If
        End If
    End Sub
End Class
