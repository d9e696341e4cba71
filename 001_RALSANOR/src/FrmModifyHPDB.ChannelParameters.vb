' Applies channel parameter edits chosen on the form to tab-separated HPDB channel files, updates
' avoid lists, and fills the Find/Replace field choices. ButtonCP_Helper1 edits only lines that
' match checked channel nodes in TreeView1, while ButtonCP_Helper2 edits every C-Freq or TGID line
' in a file. Both pass each line to ChannelConvParameterHelper or ChannelTrunkingParameterHelper,
' which rewrite fields in place. Both then call ChannelAvoidHelper to add or remove an avoid key.
' A file is rewritten only when a change flag is set. Choosing a ComboBoxFR1 entry rebuilds
' ComboBoxFR2 through SetupParams, and a ComboBoxFR2 change then calls SetTypeandVisible. Option
' Compare Text makes every = and <> string test in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports Newtonsoft.Json

Partial Public Class FrmModifyHPDB
    Inherits BaseForm

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to these controls.
    ''' </summary>
    Public WithEvents ComboBoxFR4 As DMComboBox
    Public WithEvents TextBoxFR1 As MyTextBox_C
    Public WithEvents ComboBoxFR2 As DMComboBox

    ''' <summary>
    ''' Edits only channels whose tree nodes are checked. Channel nodes sit on the fourth level of
    ''' TreeView1, and their Tag holds the channel's tab-separated line.
    ''' </summary>
    Private Sub ButtonCP_Helper1(FileName As String, ByRef ChangedNationAvoid As Boolean, ByRef ChangedStateAvoid As Boolean)
        Dim timer As New Stopwatch()
        timer.Start()
        Dim checkedNodes As New List(Of TreeNode)
        Dim filePath As String
        For Each levelOneNode As TreeNode In TreeView1.Nodes
            For Each levelTwoNode As TreeNode In levelOneNode.Nodes
                For Each levelThreeNode As TreeNode In levelTwoNode.Nodes
                    For Each channelNode As TreeNode In levelThreeNode.Nodes
                        If channelNode.Checked Then checkedNodes.Add(channelNode)
                    Next
                Next
            Next
        Next
        filePath = HPDBLocation & FileName
        ' An empty selection or a missing file leaves everything untouched. The file is read only
        ' when at least one node is checked.
        If File.Exists(filePath) AndAlso checkedNodes.Count > 0 Then
            Dim fileChanged As Boolean = False
            Dim lines As String() = File.ReadAllLines(filePath)
            For index As Integer = 0 To lines.Length - 1
                Dim data As String() = lines(index).Split(ControlChars.Tab)
                ' Selector index 0 handles conventional (C-Freq) lines and index 1 handles trunked
                ' (TGID) lines. Other indexes are handled by ButtonCP_Helper2.
                If (ComboBoxCP1.SelectedIndex = 0 AndAlso data(0) = "C-Freq") OrElse (ComboBoxCP1.SelectedIndex = 1 AndAlso data(0) = "TGID") Then
                    For Each node As TreeNode In checkedNodes
                        ' The grandparent node's Tag supplies the agency (field 1) and state
                        ' (field 2) for the avoid key. This is the same layout as the
                        ' Conventional/Trunk header lines read by ButtonCP_Helper2.
                        Dim nodeData As String() = node.Tag.ToString().Split(ControlChars.Tab)
                        Dim parentData As String() = node.Parent.Parent.Tag.ToString().Split(ControlChars.Tab)
                        ' A line matches a node when its first four fields are equal, ignoring
                        ' case. The helper gets lines(index) ByRef, so the array element itself is
                        ' replaced with the rebuilt line.
                        If data(0) = "C-Freq" AndAlso nodeData(0) = data(0) AndAlso nodeData(1) = data(1) AndAlso nodeData(2) = data(2) AndAlso nodeData(3) = data(3) Then
                            ChannelConvParameterHelper(data, lines(index), fileChanged)
                            ChannelAvoidHelper(parentData(2), parentData(1), data, ChangedNationAvoid, ChangedStateAvoid)
                            ' Refreshes the node's Tag with the edited line, so a later pass still
                            ' matches and shows the current values.
                            node.Tag = lines(index)
                            ' Only the first matching node is applied to each line.
                            Exit For
                        End If
                        If data(0) = "TGID" AndAlso nodeData(0) = data(0) AndAlso nodeData(1) = data(1) AndAlso nodeData(2) = data(2) AndAlso nodeData(3) = data(3) Then
                            ChannelTrunkingParameterHelper(data, lines(index), fileChanged)
                            ChannelAvoidHelper(parentData(2), parentData(1), data, ChangedNationAvoid, ChangedStateAvoid)
                            node.Tag = lines(index)
                            Exit For
                        End If
                    Next
                End If
            Next
            ' The file is written only when some field actually differed, which leaves untouched
            ' files as they were.
            If fileChanged Then File.WriteAllLines(filePath, lines)
        End If
    End Sub

    ''' <summary>
    ''' Edits every conventional line (selector index 2) or every trunked line (index 3) in one
    ''' file, whatever the tree's check marks. Changed is the caller's flag: it is set here and
    ''' decides the write, so a True passed in also causes a write.
    ''' </summary>
    Private Sub ButtonCP_Helper2(FileName As String, ByRef Changed As Boolean, ByRef ChangedNationAvoid As Boolean, ByRef ChangedStateAvoid As Boolean)
        Dim filePath As String = HPDBLocation & FileName
        If File.Exists(filePath) Then
            Dim lines As String() = File.ReadAllLines(filePath)
            Dim currentStateID As String = String.Empty
            Dim currentAgencyID As String = String.Empty
            For index As Integer = 0 To lines.Length - 1
                Dim data As String() = lines(index).Split(ControlChars.Tab)
                ' Header lines set the state and agency that apply to every channel line after
                ' them, until the next header.
                If data(0) = "Conventional" OrElse data(0) = "Trunk" Then
                    currentStateID = data(2)
                    currentAgencyID = data(1)
                End If
                If ComboBoxCP1.SelectedIndex = 2 AndAlso data(0) = "C-Freq" Then
                    ChannelConvParameterHelper(data, lines(index), Changed)
                    ' Lines under a StateId=0 header skip the avoid update unless their agency is
                    ' listed in SameStateStateID_0.
                    If currentStateID <> "StateId=0" OrElse SameStateStateID_0.Contains(currentAgencyID) Then ChannelAvoidHelper(currentStateID, currentAgencyID, data, ChangedNationAvoid, ChangedStateAvoid)
                ElseIf ComboBoxCP1.SelectedIndex = 3 AndAlso data(0) = "TGID" Then
                    ChannelTrunkingParameterHelper(data, lines(index), Changed)
                    If currentStateID <> "StateId=0" OrElse SameStateStateID_0.Contains(currentAgencyID) Then ChannelAvoidHelper(currentStateID, currentAgencyID, data, ChangedNationAvoid, ChangedStateAvoid)
                End If
            Next
            If Changed Then File.WriteAllLines(filePath, lines)
        End If
    End Sub

    ''' <summary>
    ''' Writes each checked conventional parameter into its fixed field of the split line. Data is
    ''' modified in place, so each String.Join rebuilds Line with every earlier edit included.
    ''' Changed becomes True only when a value really differs. The field positions match the first
    ''' number of each item in SetupParams, for example Delay at 10 and Volume Offset at 11.
    ''' </summary>
    Private Sub ChannelConvParameterHelper(Data As String(), ByRef Line As String, ByRef Changed As Boolean)
        ' Requires at least 16 fields, so Data(15) exists. Shorter lines are left unchanged.
        If Data.Length > 15 Then
            If CheckBoxCP2.Checked Then
                ' The comparison ignores case, so an existing lowercase value that is otherwise
                ' equal is not rewritten to upper case.
                If Data(6).ToUpper() <> ComboBoxCP3.Text.ToUpper() Then
                    Data(6) = ComboBoxCP3.Text.ToUpper()
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP3.Checked Then
                ' Maps the display text to the stored value: "All" becomes empty, "Analog" becomes
                ' "TONE=Srch" and "Digital" becomes "NAC=Srch".
                If Data(7) <> ComboBoxCP4.Text.Replace("All", String.Empty).Replace("Analog", "TONE=Srch").Replace("Digital", "NAC=Srch") Then
                    Data(7) = ComboBoxCP4.Text.Replace("All", String.Empty).Replace("Analog", "TONE=Srch").Replace("Digital", "NAC=Srch")
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP11.Checked Then
                If Data(11) <> ComboBoxCP12.Text Then
                    Data(11) = ComboBoxCP12.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP4.Checked Then
                ' The stored service value is looked up from the combo text through
                ' General.ServiceCodes(), not taken from the text directly.
                If Data(8) <> General.FindValueByValueInList(General.ServiceCodes(), ComboBoxCP5.Text) Then
                    Data(8) = General.FindValueByValueInList(General.ServiceCodes(), ComboBoxCP5.Text)
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP5.Checked Then
                If Data(9) <> ComboBoxCP6.Text Then
                    Data(9) = ComboBoxCP6.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP6.Checked Then
                ' Strips the " Sec." suffix, so a choice such as "2 Sec." is stored as "2".
                If Data(10) <> ComboBoxCP7.Text.Replace(" Sec.", String.Empty) Then
                    Data(10) = ComboBoxCP7.Text.Replace(" Sec.", String.Empty)
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP7.Checked Then
                If Data(12) <> ComboBoxCP8.Text Then
                    Data(12) = ComboBoxCP8.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP8.Checked Then
                If Data(13) <> ComboBoxCP9.Text Then
                    Data(13) = ComboBoxCP9.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP9.Checked Then
                If Data(14) <> ComboBoxCP10.Text Then
                    Data(14) = ComboBoxCP10.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP10.Checked Then
                If Data(15) <> ComboBoxCP11.Text Then
                    Data(15) = ComboBoxCP11.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as the conventional helper, with trunked lines lacking the modulation, audio and
    ''' attenuator fields. Each remaining field therefore sits lower, for example Delay at 8 and
    ''' Volume Offset at 9.
    ''' </summary>
    Private Sub ChannelTrunkingParameterHelper(Data As String(), ByRef Line As String, ByRef Changed As Boolean)
        ' Requires at least 14 fields so Data(13) exists.
        If Data.Length > 13 Then
            If CheckBoxCP11.Checked Then
                If Data(9) <> ComboBoxCP12.Text Then
                    Data(9) = ComboBoxCP12.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP4.Checked Then
                If Data(7) <> General.FindValueByValueInList(General.ServiceCodes(), ComboBoxCP5.Text) Then
                    Data(7) = General.FindValueByValueInList(General.ServiceCodes(), ComboBoxCP5.Text)
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP6.Checked Then
                If Data(8) <> ComboBoxCP7.Text.Replace(" Sec.", String.Empty) Then
                    Data(8) = ComboBoxCP7.Text.Replace(" Sec.", String.Empty)
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP7.Checked Then
                If Data(10) <> ComboBoxCP8.Text Then
                    Data(10) = ComboBoxCP8.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP8.Checked Then
                If Data(11) <> ComboBoxCP9.Text Then
                    Data(11) = ComboBoxCP9.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP9.Checked Then
                If Data(12) <> ComboBoxCP10.Text Then
                    Data(12) = ComboBoxCP10.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
            If CheckBoxCP10.Checked Then
                If Data(13) <> ComboBoxCP11.Text Then
                    Data(13) = ComboBoxCP11.Text
                    Line = String.Join(vbTab, Data)
                    Changed = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the avoid key "Avoid", state, agency, Data(2), Data(1) (tab-joined) in step with the
    ''' On/Off choice. The key goes to AvoidNationList for StateId=0 channels and to AvoidStateList
    ''' for the form's current StateID. Channels of any other state are ignored.
    ''' </summary>
    Private Sub ChannelAvoidHelper(StateID1 As String, agencyID As String, Data As String(), ByRef ChangedNationAvoid As Boolean, ByRef ChangedStateAvoid As Boolean)
        ' A disabled CheckBoxCP1 suppresses avoid changes even if it is checked.
        If CheckBoxCP1.Enabled AndAlso CheckBoxCP1.Checked Then
            If StateID1 = "StateId=0" Then
                ' Removal and addition are each guarded by Contains, so no duplicate key is added
                ' and the flag is raised only on a real change. Any ComboBoxCP2 text other than
                ' "Off" or "On" does nothing.
                If ComboBoxCP2.Text = "Off" Then
                    If AvoidNationList.Contains("Avoid" & vbTab & StateID1 & vbTab & agencyID & vbTab & Data(2) & vbTab & Data(1)) Then
                        AvoidNationList.Remove("Avoid" & vbTab & StateID1 & vbTab & agencyID & vbTab & Data(2) & vbTab & Data(1))
                        ChangedNationAvoid = True
                    End If
                ElseIf ComboBoxCP2.Text = "On" Then
                    If Not AvoidNationList.Contains("Avoid" & vbTab & StateID1 & vbTab & agencyID & vbTab & Data(2) & vbTab & Data(1)) Then
                        AvoidNationList.Add("Avoid" & vbTab & StateID1 & vbTab & agencyID & vbTab & Data(2) & vbTab & Data(1))
                        ChangedNationAvoid = True
                    End If
                End If
            ElseIf StateID1 = StateID Then
                If ComboBoxCP2.Text = "Off" Then
                    If AvoidStateList.Contains("Avoid" & vbTab & StateID1 & vbTab & agencyID & vbTab & Data(2) & vbTab & Data(1)) Then
                        AvoidStateList.Remove("Avoid" & vbTab & StateID1 & vbTab & agencyID & vbTab & Data(2) & vbTab & Data(1))
                        ChangedStateAvoid = True
                    End If
                ElseIf ComboBoxCP2.Text = "On" Then
                    If Not AvoidStateList.Contains("Avoid" & vbTab & StateID1 & vbTab & agencyID & vbTab & Data(2) & vbTab & Data(1)) Then
                        AvoidStateList.Add("Avoid" & vbTab & StateID1 & vbTab & agencyID & vbTab & Data(2) & vbTab & Data(1))
                        ChangedStateAvoid = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilding the field list loses the selection, so the previous field name is put back by
    ''' text when it exists in the new list. Otherwise the first item is selected.
    ''' </summary>
    Private Sub ComboBoxFR1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFR1.SelectedIndexChanged
        Dim previousField As String = ComboBoxFR2.Text
        SetupParams()
        If previousField <> String.Empty Then ComboBoxFR2.Text = previousField
        ' For example, switching from conventional to trunk with "Attenuator" chosen finds no such
        ' trunk item. If that leaves no selection, "Channel Name" is selected.
        If ComboBoxFR2.SelectedIndex = -1 AndAlso ComboBoxFR2.Items.Count > 0 Then ComboBoxFR2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Keeps the user's find and replace text across the type and visibility update done by
    ''' SetTypeandVisible. It falls back to the first item of each list when nothing is selected,
    ''' then moves focus to TextBoxFR1.
    ''' </summary>
    Private Sub ComboBoxFR2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFR2.SelectedIndexChanged
        Dim previousFind As String = ComboBoxFR3.Text
        Dim previousReplace As String = ComboBoxFR4.Text
        SetTypeandVisible()
        If previousFind <> String.Empty Then ComboBoxFR3.Text = previousFind
        If previousReplace <> String.Empty Then ComboBoxFR4.Text = previousReplace
        If ComboBoxFR3.SelectedIndex = -1 AndAlso ComboBoxFR3.Items.Count > 0 Then ComboBoxFR3.SelectedIndex = 0
        If ComboBoxFR4.SelectedIndex = -1 AndAlso ComboBoxFR4.Items.Count > 0 Then ComboBoxFR4.SelectedIndex = 0
        TextBoxFR1.Focus()
    End Sub

    ''' <summary>
    ''' Each MyList item pairs a display name with a tab-separated spec. The spec's first number is
    ''' the field index of that parameter in a channel line, so the same label points to different
    ''' indexes for conventional and trunk lines.
    ''' </summary>
    Private Sub SetupParams()
        ComboBoxFR2.Items.Clear()
        ' Any ComboBoxFR1 text other than these two cases leaves ComboBoxFR2 empty.
        Select Case ComboBoxFR1.Text
            Case "All Conv. Channels"
                ComboBoxFR2.Items.Add(New MyList("Channel Name", "3" & vbTab & "1" & vbTab & "64" & vbTab & "NAME" & vbTab & vbTab & "ChannelName" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Frequency", "5" & vbTab & "1" & vbTab & "11" & vbTab & "FREQUENCY" & vbTab & vbTab & "Frequency" & vbTab & "1" & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Modulation", "6" & vbTab & "2" & vbTab & vbTab & vbTab & "7" & vbTab & "Modulation" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Audio Type", "7" & vbTab & "2" & vbTab & vbTab & vbTab & "25" & vbTab & "AudioType" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Service Type", "8" & vbTab & "2" & vbTab & vbTab & vbTab & "8" & vbTab & "ServiceType" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Attenuator", "9" & vbTab & "3" & vbTab & vbTab & vbTab & vbTab & "Attenuator" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Delay", "10" & vbTab & "2" & vbTab & vbTab & vbTab & "9" & vbTab & "Delay" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Alert Tone", "12" & vbTab & "2" & vbTab & vbTab & vbTab & "12" & vbTab & "AlertTone" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Alert Level", "13" & vbTab & "2" & vbTab & vbTab & vbTab & "13" & vbTab & "AlertTone" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Alert Color", "14" & vbTab & "2" & vbTab & vbTab & vbTab & "16" & vbTab & "AlertLight" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Alert Pattern", "15" & vbTab & "2" & vbTab & vbTab & vbTab & "17" & vbTab & "AlertLight" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Volume Offset", "11" & vbTab & "2" & vbTab & vbTab & vbTab & "10" & vbTab & "VolumeOffset" & vbTab & vbTab))
            Case "All Trunk Channels"
                ComboBoxFR2.Items.Add(New MyList("Channel Name", "3" & vbTab & "1" & vbTab & "64" & vbTab & "NAME" & vbTab & vbTab & "ChannelName" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("TGID", "5" & vbTab & "1" & vbTab & "12" & vbTab & "TGID" & vbTab & vbTab & "TGID" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Service Type", "7" & vbTab & "2" & vbTab & vbTab & vbTab & "8" & vbTab & "ServiceType" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Delay", "8" & vbTab & "2" & vbTab & vbTab & vbTab & "9" & vbTab & "Delay" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Alert Tone", "10" & vbTab & "2" & vbTab & vbTab & vbTab & "12" & vbTab & "AlertTone" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Alert Level", "11" & vbTab & "2" & vbTab & vbTab & vbTab & "13" & vbTab & "AlertTone" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Alert Color", "12" & vbTab & "2" & vbTab & vbTab & vbTab & "16" & vbTab & "AlertLight" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Alert Pattern", "13" & vbTab & "2" & vbTab & vbTab & vbTab & "17" & vbTab & "AlertLight" & vbTab & vbTab))
                ComboBoxFR2.Items.Add(New MyList("Volume Offset", "9" & vbTab & "2" & vbTab & vbTab & vbTab & "10" & vbTab & "VolumeOffset" & vbTab & vbTab))
        End Select
        ' Clearing the items resets the selection to -1, so the first item is selected here. That
        ' selection raises ComboBoxFR2_SelectedIndexChanged.
        If ComboBoxFR2.SelectedIndex = -1 AndAlso ComboBoxFR2.Items.Count > 0 Then ComboBoxFR2.SelectedIndex = 0
    End Sub

End Class
