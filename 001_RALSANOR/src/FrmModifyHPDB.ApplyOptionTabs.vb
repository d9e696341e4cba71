Option Compare Text

Imports System.IO

Partial Public Class FrmModifyHPDB
    Inherits BaseForm

#Region "Declarations"
    Public WithEvents RadioButtonTT3 As DMRadioButton
    Public WithEvents RadioButtonTT6 As DMRadioButton
    Public WithEvents RadioButtonTT5 As DMRadioButton
    Public WithEvents RadioButtonTT4 As DMRadioButton
    Public WithEvents RadioButtonTT2 As DMRadioButton
    Public WithEvents RadioButtonTT1 As DMRadioButton
    Public WithEvents TreeView1 As MixedCheckBoxesTreeView
    Public WithEvents CheckBoxCP4 As DMCheckBox
    Public WithEvents CheckBoxCP6 As DMCheckBox
    Public WithEvents CheckBoxCP8 As DMCheckBox
    Public WithEvents CheckBoxCP7 As DMCheckBox
    Public WithEvents CheckBoxCP10 As DMCheckBox
    Public WithEvents CheckBoxCP9 As DMCheckBox
    Public WithEvents CheckBoxCP11 As DMCheckBox
    Public WithEvents CheckBoxCP5 As DMCheckBox
    Public WithEvents CheckBoxCP2 As DMCheckBox
    Public WithEvents CheckBoxCP3 As DMCheckBox
    Public WithEvents CheckBoxSP2 As DMCheckBox
    Public WithEvents CheckBoxSP1 As DMCheckBox
    Public WithEvents CheckBoxCP1 As DMCheckBox
#End Region

#Region "Classes"
#End Region

#Region "Enums"
#End Region


#Region "Output Options"
    ''' <summary>
    ''' Collects checked nodes, matches Conventional or Trunk lines against their Tags, and rewrites
    ''' the file only when a parameter changed. Avoid changes only go into the avoid lists and the
    ''' flags passed by reference.
    ''' </summary>
    Private Sub ButtonSP_Helper1(ByVal FileName As String, ByRef ChangedNationAvoid As Boolean, ByRef ChangedStateAvoid As Boolean)
        'This helper handles the All Selected Services and Only Selected Services options (for All Systems and Only Selected Systems)
        '*** No need to handle the All Hierarchy option first because it always uses Item 1 if the Hierarchy is selected ***

        'Used to time the process
        Dim Stopwatch As New Stopwatch
        Stopwatch.Start()

        'Store all of the checked nodes inside the TreeView
        'This method is 50 to 100 times faster than using the snode.checked property (this can search around 45000 nodes within a fraction of a second!) **** As MUCH AS 6000 PERCENT FASTER ****
        Dim CheckedTreeNodes As New List(Of Windows.Forms.TreeNode)
        ' Only the second level under each root is collected, so deeper checked nodes never match
        ' here.
        For Each ProScanRootNode As Windows.Forms.TreeNode In TreeView1.Nodes
            For Each FunctionalRootNode As Windows.Forms.TreeNode In ProScanRootNode.Nodes
                If FunctionalRootNode.Checked Then CheckedTreeNodes.Add(FunctionalRootNode)
            Next
        Next

        ' HPDBLocation is joined by plain concatenation, so it must end with a path separator.
        Dim FullFileName As String = HPDBLocation & FileName 'Get the state file name
        ' With nothing checked the file is left untouched, even though the option covers all
        ' services.
        If File.Exists(FullFileName) AndAlso CheckedTreeNodes.Count > 0 Then 'Process only if there is an HPDB file and there are checked TreeNodes
            Dim Changed As Boolean = False 'Flag to show that the HPDB has been changed
            Dim ReadHPDB() As String = File.ReadAllLines(FullFileName) 'Read the HPDB file into memory
            For i As Integer = 0 To ReadHPDB.Length - 1 'Look at each line in turn
                Dim Data() As String = ReadHPDB(i).Split(vbTab) 'Split the data line at tabs
                ' Index 0 handles only Conventional lines and index 1 only Trunk lines. Any other
                ' index leaves every line as it is.
                If (ComboBoxSP1.SelectedIndex = 0 AndAlso Data(0) = "Conventional") OrElse (ComboBoxSP1.SelectedIndex = 1 AndAlso Data(0) = "Trunk") Then 'All Selected Services option is selected
                    For Each TreeNodeTag As Windows.Forms.TreeNode In CheckedTreeNodes 'Loop through all of the checked TreeNodes
                        Dim TagSplit() As String = TreeNodeTag.Tag.ToString.Split(vbTab) 'Split the Tag into parts
                        ' The match key is the first four tab fields of the line and of the node's
                        ' Tag, so both need at least four fields.
                        If TagSplit(0) = Data(0) AndAlso TagSplit(1) = Data(1) AndAlso TagSplit(2) = Data(2) AndAlso TagSplit(3) = Data(3) Then 'Found a match
                            ' Only Data(0) decides between the two branches; the four-field match
                            ' is already known from the outer test.
                            If Data(0) = "Conventional" AndAlso TagSplit(0) = Data(0) AndAlso TagSplit(1) = Data(1) AndAlso TagSplit(2) = Data(2) AndAlso TagSplit(3) = Data(3) Then 'Match based on Branch or Site Record objects
                                'The order is Avoid - 8, Ignore SQKEnable LockedOut - 2, Priority - 3, TXInhibit - 2
                                SystemConvParameterHelper(Data, ReadHPDB(i), Changed) 'Change the FOs as needed
                                SystemAvoidHelper(Data, ChangedNationAvoid, ChangedStateAvoid) 'Change the Avoid List items
                                ' ReadHPDB(i) is passed ByRef and may have been rewritten by the
                                ' helper. Copying it keeps the Tag equal to what is written to
                                ' disk, so later runs match the new fields.
                                TreeNodeTag.Tag = ReadHPDB(i) 'Save the changed line back in the Tag
                                ' The first matching node wins; other checked nodes with the same
                                ' key keep their old Tag.
                                Exit For 'No need to look any further
                            ElseIf Data(0) = "Trunk" AndAlso TagSplit(0) = Data(0) AndAlso TagSplit(1) = Data(1) AndAlso TagSplit(2) = Data(2) AndAlso TagSplit(3) = Data(3) Then 'Found a match based on Trunk objects
                                'The order is Priority - 5, Ignore - 5, HoldOff -10, TXInhibit - 2
                                Dim ProceedWithChange As Boolean = False
                                ' Data(6) is the service type. A type not listed, or one whose box
                                ' is unchecked, leaves the line and its avoids untouched.
                                Select Case Data(6) 'Index into the Service Type for this Trunk object
                                    Case "DmrOneFrequency"
                                        If CheckBoxSP3.Checked Then ProceedWithChange = True
                                    Case "Edacs"
                                        If CheckBoxSP4.Checked Then ProceedWithChange = True
                                    Case "Ltr"
                                        If CheckBoxSP5.Checked Then ProceedWithChange = True
                                    Case "Motorola"
                                        If CheckBoxSP6.Checked Then ProceedWithChange = True
                                    Case "MotoTrbo"
                                        If CheckBoxSP7.Checked Then ProceedWithChange = True
                                    Case "Nxdn"
                                        If CheckBoxSP8.Checked Then ProceedWithChange = True
                                    Case "P25Standard"
                                        If CheckBoxSP9.Checked Then ProceedWithChange = True
                                End Select
                                If ProceedWithChange Then 'Only process the change if needed
                                    SystemTrunkingParameterHelper(Data, ReadHPDB(i), Changed) 'Change the FOs as needed
                                    SystemAvoidHelper(Data, ChangedNationAvoid, ChangedStateAvoid) 'Change the Avoid List items
                                    TreeNodeTag.Tag = ReadHPDB(i) 'Save the changed line back in the Tag
                                    Exit For 'No need to look any further
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' Only parameter changes set Changed. Avoid-only edits never cause this file to be
            ' written; they live in the avoid lists.
            If Changed Then File.WriteAllLines(FullFileName, ReadHPDB) 'Write the file back to disk
        End If
    End Sub
    ''' <summary>
    ''' Changed is shared by the caller across both files. Once the first file sets it, this file is
    ''' rewritten even when none of its own lines changed.
    ''' </summary>
    Private Sub ButtonSP_Helper2(ByVal FileName As String, ByRef Changed As Boolean, ByRef ChangedNationAvoid As Boolean, ByRef ChangedStateAvoid As Boolean)
        'This helper handles the All Hierarchy and Only Selected Hierarchy options (for All Systems and Only Selected Systems
        '*** No need to handle the All Selected Services option because it has already been handled in Helper1 ***

        Dim FullFileName As String = HPDBLocation & FileName 'Get the state file name
        If File.Exists(FullFileName) Then 'Process only there is an HPDB file
            Dim ReadHPDB() As String = File.ReadAllLines(FullFileName) 'Read the HPDB file into memory
            For i As Integer = 0 To ReadHPDB.Length - 1 'Look at each line in turn
                Dim Data() As String = ReadHPDB(i).Split(vbTab) 'Split the data line at tabs
                ' Index 2 processes only Conventional lines and index 3 only Trunk lines. All
                ' other lines are left as they are.
                If Data(0) = "Conventional" And ComboBoxSP1.SelectedIndex = 2 Then 'All Hierarchy and Only Selected Hierarchy options are selected
                    'The order is Avoid - 8, Ignore SQKEnable LockedOut - 2, Priority - 3, TXInhibit - 2
                    SystemConvParameterHelper(Data, ReadHPDB(i), Changed) 'Change the FOs as needed
                    ' Nation-level lines (StateId=0) get avoid changes only when their Data(1) is
                    ' listed in SameStateStateID_0. Other lines always go to SystemAvoidHelper,
                    ' which ignores any state field but StateID.
                    If Data(2) <> "StateId=0" OrElse SameStateStateID_0.Contains(Data(1)) Then SystemAvoidHelper(Data, ChangedNationAvoid, ChangedStateAvoid) 'Change the Avoid List items
                ElseIf Data(0) = "Trunk" And ComboBoxSP1.SelectedIndex = 3 Then 'All Hierarchy and Only Selected Hierarchy options are selected
                    'The order is Priority - 5, Ignore - 5, HoldOff -10, TXInhibit - 2
                    Dim ProceedWithChange As Boolean = False
                    Select Case Data(6) 'Index into the Service Type for this Trunk object
                        Case "DmrOneFrequency"
                            If CheckBoxSP3.Checked Then ProceedWithChange = True
                        Case "Edacs"
                            If CheckBoxSP4.Checked Then ProceedWithChange = True
                        Case "Ltr"
                            If CheckBoxSP5.Checked Then ProceedWithChange = True
                        Case "Motorola"
                            If CheckBoxSP6.Checked Then ProceedWithChange = True
                        Case "MotoTrbo"
                            If CheckBoxSP7.Checked Then ProceedWithChange = True
                        Case "Nxdn"
                            If CheckBoxSP8.Checked Then ProceedWithChange = True
                        Case "P25Standard"
                            If CheckBoxSP9.Checked Then ProceedWithChange = True
                    End Select
                    If ProceedWithChange Then 'Only process the change if needed
                        SystemTrunkingParameterHelper(Data, ReadHPDB(i), Changed) 'Change the FOs as needed
                        If Data(2) <> "StateId=0" OrElse SameStateStateID_0.Contains(Data(1)) Then SystemAvoidHelper(Data, ChangedNationAvoid, ChangedStateAvoid) 'Change the Avoid List items
                    End If
                End If
            Next
            If Changed Then File.WriteAllLines(FullFileName, ReadHPDB) 'Write the file back to disk
        End If
    End Sub
    Private Sub SystemConvParameterHelper(ByVal Data() As String, ByRef Line As String, ByRef Changed As Boolean)
    End Sub
    ''' <summary>
    ''' Data is an array, so setting Data(7) is also seen by the caller. Lines need at least eight
    ''' fields, or they are skipped. Under Option Compare Text the &lt;&gt; test ignores case, so a
    ''' trunkset differing only in case is left alone.
    ''' </summary>
    Private Sub SystemTrunkingParameterHelper(ByVal Data() As String, ByRef Line As String, ByRef Changed As Boolean)
        If Data.Length > 7 Then
            If CheckBoxSP1.Checked AndAlso Data(7) <> ComboBoxSP2.Text Then 'Trunkset has been changed and is different
                Data(7) = ComboBoxSP2.Text 'Set the trunkset
                Line = String.Join(vbTab, Data) 'Insert this back into the Line for future writing
                Changed = True 'Set the trunkset changed flag
            End If
        End If
    End Sub
    ''' <summary>
    ''' Avoid keys are "Avoid", TAB, the state field, TAB, Data(1). With Data(1) = "12" a nation
    ''' object gives "Avoid" &amp; vbTab &amp; "StateId=0" &amp; vbTab &amp; "12". Nation objects go
    ''' to AvoidNationList, objects whose state field equals StateID go to AvoidStateList, and
    ''' anything else is ignored. List.Contains compares ordinally, unlike = under Option Compare
    ''' Text, so keys differing in case are distinct. The Contains checks keep each key at most once
    ''' and set a flag only on a real add or remove. ComboBoxSP3 text other than "On" or "Off"
    ''' changes nothing.
    ''' </summary>
    Private Sub SystemAvoidHelper(ByVal Data() As String, ByRef ChangedNationAvoid As Boolean, ByRef ChangedStateAvoid As Boolean)
        If CheckBoxSP2.Enabled AndAlso CheckBoxSP2.Checked Then 'If the Avoid box is checked...
            If Data(2) = "StateId=0" Then 'This object is a nation object
                If ComboBoxSP3.Text = "Off" Then
                    If AvoidNationList.Contains("Avoid" & vbTab & Data(2) & vbTab & Data(1)) Then
                        AvoidNationList.Remove("Avoid" & vbTab & Data(2) & vbTab & Data(1))
                        ChangedNationAvoid = True
                    End If
                ElseIf ComboBoxSP3.Text = "On" Then 'Avoid is On' For Trunk and Conv objects. For these nation objects, set the avoid by adding another nation object if it doesn't already exist in the avoids list
                    If Not AvoidNationList.Contains("Avoid" & vbTab & Data(2) & vbTab & Data(1)) Then
                        AvoidNationList.Add("Avoid" & vbTab & Data(2) & vbTab & Data(1))
                        ChangedNationAvoid = True
                    End If
                End If
            ElseIf Data(2) = StateID Then 'This object is a state object
                If ComboBoxSP3.Text = "Off" Then
                    If AvoidStateList.Contains("Avoid" & vbTab & Data(2) & vbTab & Data(1)) Then
                        AvoidStateList.Remove("Avoid" & vbTab & Data(2) & vbTab & Data(1))
                        ChangedStateAvoid = True
                    End If
                ElseIf ComboBoxSP3.Text = "On" Then 'Avoid is On' For Trunk and Conv objects. For these state objects, set the avoid by adding another state object if it doesn't already exist in the avoids list
                    If Not AvoidStateList.Contains("Avoid" & vbTab & Data(2) & vbTab & Data(1)) Then
                        AvoidStateList.Add("Avoid" & vbTab & Data(2) & vbTab & Data(1))
                        ChangedStateAvoid = True
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "Text Options"
    ''' <summary>
    ''' On Error Resume Next makes a failing step continue with the next statement, so the button is
    ''' re-enabled and the cursor reset even after an error.
    ''' </summary>
    Private Sub ButtonTT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTT1.Click
        If TreeView1.Nodes.Count = 0 Then Exit Sub

        On Error Resume Next

        Cursor = Cursors.WaitCursor
        ButtonTT1.Enabled = False
        ' Lets the disabled button and the wait cursor paint before the file work blocks the UI
        ' thread.
        Application.DoEvents()

        Dim sw As New Stopwatch
        sw.Start()
        ' Index 0 updates node text directly and never rebuilds the tree; the other indices
        ' rebuild it when a file changed. In every mode s_000000.hpd is processed before the state
        ' file.
        If ComboBoxTT1.SelectedIndex = 0 Then 'All (Requires only one HPDB file to be modified)
            ButtonTT_Helper1("s_000000.hpd")
            ButtonTT_Helper1(GetStateFileName())
        ElseIf ComboBoxTT1.SelectedIndex = 1 OrElse ComboBoxTT1.SelectedIndex = 2 OrElse ComboBoxTT1.SelectedIndex = 3 OrElse ComboBoxTT1.SelectedIndex = 4 Then 'Selected Services, Selected Hierarchy, All Por Individually Selected Systems
            Dim Changed As Boolean = False
            ButtonTT_Helper2("s_000000.hpd", Changed)
            ButtonTT_Helper2(GetStateFileName(), Changed)
            ' Changed is shared across both files, so a change in either one triggers a single
            ' rebuild.
            If Changed Then RestoreTree() 'Only restore the tree if the file needed changes
        End If
        ButtonTT1.Enabled = True
        Cursor = Cursors.Arrow
    End Sub
    Private Sub ButtonTT_Helper1(ByVal FileName As String)
        'All Selected Services
        'Used to time the process
        Dim Stopwatch As New Stopwatch
        Stopwatch.Start()

        'Store all of the checked nodes inside the TreeView
        'This method is 50 to 100 times faster than using the snode.checked property (this can search around 45000 nodes within a fraction of a second!) **** As much as 6000 percent faster ****
        Dim CheckedTreeNodes As New List(Of Windows.Forms.TreeNode)
        ' Three levels below each root are collected here, because this helper accepts site,
        ' group, frequency and TGID lines as well as systems.
        For Each ProScanRootNode As Windows.Forms.TreeNode In TreeView1.Nodes
            For Each FunctionalRootNode As Windows.Forms.TreeNode In ProScanRootNode.Nodes
                If FunctionalRootNode.Checked Then CheckedTreeNodes.Add(FunctionalRootNode)
                For Each NodeLevel2 As Windows.Forms.TreeNode In FunctionalRootNode.Nodes
                    If NodeLevel2.Checked Then CheckedTreeNodes.Add(NodeLevel2)
                    For Each NodeLevel3 As Windows.Forms.TreeNode In NodeLevel2.Nodes
                        If NodeLevel3.Checked Then CheckedTreeNodes.Add(NodeLevel3)
                    Next
                Next
            Next
        Next

        Dim FullFileName As String = HPDBLocation & FileName 'Get the state file name
        If File.Exists(FullFileName) AndAlso CheckedTreeNodes.Count > 0 Then 'Process only if there is an HPDB file and there are checked TreeNodes
            Dim Changed As Boolean = False 'Flag to show that the HPDB has been changed
            Dim ReadHPDB() As String = File.ReadAllLines(FullFileName) 'Read the HPDB file into memory
            For i As Integer = 0 To ReadHPDB.Length - 1 'Look at each line in turn
                Dim Data() As String = ReadHPDB(i).Split(vbTab) 'Split the data line at tabs
                Select Case Data(0) 'All Selected Services. No "Item1" code is therefor required
                    Case "Conventional", "Trunk", "C-Group", "T-Group", "Site", "C-Freq", "TGID" 'Reject UID, Area, Zone, and System objects
                        For Each TreeNodeTag As Windows.Forms.TreeNode In CheckedTreeNodes 'Loop through all of the checked TreeNodes
                            Dim TagSplit() As String = TreeNodeTag.Tag.ToString.Split(vbTab) 'Split the Tag into parts
                            If TagSplit(0) = Data(0) AndAlso TagSplit(1) = Data(1) AndAlso TagSplit(2) = Data(2) AndAlso TagSplit(3) = Data(3) Then 'Found a match
                                TestTagHelper(Data, ReadHPDB(i), Changed) 'Change the text as needed
                                ' TestTagHelper edits Data in place, so Data(3) already holds the
                                ' new name. The Tag also takes the rewritten line, so later runs
                                ' still match.
                                TreeNodeTag.Text = Data(3) 'Restore the treeview description needed
                                TreeNodeTag.Tag = ReadHPDB(i) 'Save the changed line back in the Tag
                                Exit For 'No need to look any further
                            End If
                        Next
                End Select
            Next
            If Changed Then File.WriteAllLines(FullFileName, ReadHPDB) 'Write the file back to disk
        End If
    End Sub
    Private Sub ButtonTT_Helper2(ByVal FileName As String, ByRef Changed As Boolean)
        'All Hierarchy (both all and selected) and Only Selected Systems text options (both all and selected)
        '**** Still need to save the tag information (line) because Item1 can be modified ****
        Dim FullFileName As String = HPDBLocation & FileName 'Get the state file name
        If File.Exists(FullFileName) Then 'Process only there is an HPDB file
            Dim ReadHPDB() As String = File.ReadAllLines(FullFileName) 'Read the HPDB file into memory
            For i As Integer = 0 To ReadHPDB.Length - 1 'Look at each line in turn
                Dim Data() As String = ReadHPDB(i).Split(vbTab) 'Split the data line at tabs
                ' Index 0 never reaches this helper, because the caller sends only 1 to 4.
                Select Case ComboBoxTT1.SelectedIndex 'All Hierarchy Selected Hierarchy Systems
                    ' The test reduces to Data(0) being Conventional, Trunk, C-Group, T-Group,
                    ' Site, C-Freq or TGID; all other types are skipped.
                    Case 1 'All Services > Applies to all but for the UID. Only the FOs for area, zone, and system are modified.
                        'The TGIDs, Sites, C-Groups, T-Groups, C-Freqs are tedious to process for every Item1 under a particular pair.
                        '***** Every object that involves an Item1 field in Trunking needs the data line (ReadHPDB(i)) and the Changed flag information ****
                        If Not (Data(0) <> "Conventional" AndAlso Data(0) <> "Trunk" AndAlso Data(0) <> "C-Group" AndAlso Data(0) <> "T-Group" AndAlso Data(0) <> "Site" AndAlso Data(0) <> "C-Freq") OrElse Data(0) = "TGID" Then
                            'Reject UID, Area, Zone, and System objects. Now for those we've refined earlier
                            '*** TGIDs, TIDs, Sites, C-Groups, C-Freqs, LSNs, and F-Lists have to be searched because we need to check with Item1 ***
                            TestTagHelper(Data, ReadHPDB(i), Changed) 'Change the text as needed
                        End If
                    Case 2 'Selected Systems
                        'Includes all items in the system in a single pair of files - the state file and s_000000.hpd
                        If Data(0) = "Conventional" OrElse Data(0) = "Trunk" Then
                            TestTagHelper(Data, ReadHPDB(i), Changed) 'Change the text as needed
                        End If
                    Case 3 'Selected Hierarchy
                        'The Pair is not needed here because an item belongs to only one pair
                        '* This pair also takes care of sites without a name (because they are defaulted to @) ***
                        If Data(0) = "C-Group" OrElse Data(0) = "Site" OrElse Data(0) = "T-Group" Then
                            TestTagHelper(Data, ReadHPDB(i), Changed) 'Change the text as needed
                        End If
                    Case 4 'Individually Selected Systems
                        'Includes all items in the system in a single pair of files - the state file and s_000000.hpd
                        If Data(0) = "C-Freq" OrElse Data(0) = "TGID" Then
                            TestTagHelper(Data, ReadHPDB(i), Changed) 'Change the text as needed
                        End If
                End Select
            Next
            If Changed Then File.WriteAllLines(FullFileName, ReadHPDB) 'Write the file back to disk
        End If
    End Sub
    Private Sub TestTagHelper(ByVal Data() As String, ByRef Line As String, ByRef Changed As Boolean)
        ' Data(3) is the name field, and lines with fewer than four fields are left alone. Only
        ' the first checked radio button in this chain applies.
        If Data.Length > 3 Then
            Dim OriginalText As String
            If RadioButtonTT1.Checked Then 'VFO
                OriginalText = Data(3)
                Data(3) = Data(3).Trim 'Trim all extra spaces at the beginning and the end of the line
                ' Equals is an ordinal, case-sensitive comparison, while the = operator here
                ' follows Option Compare Text and ignores case. With = the Proper Case, All Caps
                ' and All Lower modes would never set Changed.
                If Not OriginalText.Equals(Data(3)) Then 'Object's description is changed
                    Line = String.Join(vbTab, Data) 'Insert this back into the Line for future writing
                    Changed = True 'Set the text changed flag
                End If
            ElseIf RadioButtonTT2.Checked Then 'Display
                OriginalText = Data(3)
                ' Trimming before padding makes a repeated run give the same text, so a second
                ' press finds no difference and leaves Changed False.
                Data(3) = Data(3).Trim 'Trim all extra spaces at the beginning and the end of the line
                'Left-pad the string with spaces for half the difference between the length of the string and the display size
                Dim SpacesNeeded As Integer = DisplayTextLength - Data(3).Length 'Find the number of spaces needed to center the text
                If Data(3).Length Mod 2 = 1 Then SpacesNeeded -= 1 'Special case where the string length is an odd number
                'Handles this special case for this RadioButton ONLY - Do not include the subsequent press of the RadioButton (Rarely, the subsequent press of the RadioButton fixes it)
                Data(3) = Data(3).PadLeft(CInt(SpacesNeeded / 2) + Data(3).Length) 'pad to the left half only
                If Not OriginalText.Equals(Data(3)) Then 'Object's description is changed
                    Line = String.Join(vbTab, Data) 'Insert this back into the Line for future writing
                    Changed = True 'Set the text changed flag
                End If
            ElseIf RadioButtonTT3.Checked Then 'Max CG
                OriginalText = Data(3)
                Data(3) = Data(3).Trim 'Trim all extra spaces at the beginning and the end of the line
                'Left-pad the string with spaces for half the difference between the length of the string and the centered size
                Dim SpacesNeeded As Integer = Main.MaxTextLength - Data(3).Length 'Find the number of spaces needed to center the text
                If Data(3).Length Mod 2 = 1 Then SpacesNeeded -= 1 'Special case where the string length is an odd number
                'Handles this special case for this RadioButton ONLY - Do not include the subsequent press of the RadioButton (Rarely, the subsequent press of the RadioButton fixes it)
                Data(3) = Data(3).PadLeft(CInt(SpacesNeeded / 2) + Data(3).Length) 'pad to the left half only
                If Not OriginalText.Equals(Data(3)) Then 'Object's description is changed
                    Line = String.Join(vbTab, Data) 'Insert this back into the Line for future writing
                    Changed = True 'Set the text changed flag
                End If
            ElseIf RadioButtonTT4.Checked Then 'Proper Case
                OriginalText = Data(3)
                ' vbProperCase also lowers the rest of each word, so an all-caps name counts as
                ' changed.
                Data(3) = StrConv(Data(3), vbProperCase) 'Proper case the string
                If Not OriginalText.Equals(Data(3)) Then 'Object's description is changed
                    Line = String.Join(vbTab, Data) 'Insert this back into the Line for future writing
                    Changed = True 'Set the text changed flag
                End If
            ElseIf RadioButtonTT5.Checked Then 'All Caps
                OriginalText = Data(3)
                Data(3) = Data(3).ToUpper 'Upper case the string
                If Not OriginalText.Equals(Data(3)) Then 'Object's description is changed
                    Line = String.Join(vbTab, Data) 'Insert this back into the Line for future writing
                    Changed = True 'Set the text changed flag
                End If
            ElseIf RadioButtonTT6.Checked Then 'All Lower
                OriginalText = Data(3)
                Data(3) = Data(3).ToLower 'Lower case the string
                If Not OriginalText.Equals(Data(3)) Then 'Object's description is changed
                    Line = String.Join(vbTab, Data) 'Insert this back into the Line for future writing
                    Changed = True 'Set the text changed flag
                End If
            End If
        End If
    End Sub
#End Region

#Region "Control Panel Options"
    ''' <summary>
    ''' Indices 0 and 2 enable the dependent controls and 1 and 3 disable them. Any other index
    ''' leaves them as they are.
    ''' </summary>
    Private Sub ComboBoxCP1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxCP1.SelectedIndexChanged
        'Enables or disables the verbose FOs and the verbose options
        If ComboBoxCP1.SelectedIndex = 0 OrElse ComboBoxCP1.SelectedIndex = 2 Then
            CheckBoxCP2.Enabled = True
            ComboBoxCP3.Enabled = True
            CheckBoxCP3.Enabled = True
            ComboBoxCP4.Enabled = True
            CheckBoxCP5.Enabled = True
            ComboBoxCP6.Enabled = True
        ElseIf ComboBoxCP1.SelectedIndex = 1 OrElse ComboBoxCP1.SelectedIndex = 3 Then
            CheckBoxCP2.Enabled = False
            ComboBoxCP3.Enabled = False
            CheckBoxCP3.Enabled = False
            ComboBoxCP4.Enabled = False
            CheckBoxCP5.Enabled = False
            ComboBoxCP6.Enabled = False
        End If
    End Sub
    Private Sub ButtonCP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCP1.Click
        ' Goes on only if at least one enabled box is checked. A disabled box counts as unchecked
        ' even when ticked.
        If (Not CheckBoxCP1.Enabled OrElse Not CheckBoxCP1.Checked) AndAlso (Not CheckBoxCP2.Enabled OrElse Not CheckBoxCP2.Checked) AndAlso (Not CheckBoxCP3.Enabled OrElse Not CheckBoxCP3.Checked) AndAlso (Not CheckBoxCP11.Enabled OrElse Not CheckBoxCP11.Checked) AndAlso (Not CheckBoxCP4.Enabled OrElse Not CheckBoxCP4.Checked) AndAlso (Not CheckBoxCP5.Enabled OrElse Not CheckBoxCP5.Checked) AndAlso (Not CheckBoxCP6.Enabled OrElse Not CheckBoxCP6.Checked) AndAlso (Not CheckBoxCP7.Enabled OrElse Not CheckBoxCP7.Checked) AndAlso (Not CheckBoxCP8.Enabled OrElse Not CheckBoxCP8.Checked) AndAlso (Not CheckBoxCP9.Enabled OrElse Not CheckBoxCP9.Checked) AndAlso (Not CheckBoxCP10.Enabled OrElse Not CheckBoxCP10.Checked) Then Exit Sub
        If TreeView1.Nodes.Count = 0 Then Exit Sub

        On Error Resume Next

        Cursor = Cursors.WaitCursor
        ButtonCP1.Enabled = False
        Application.DoEvents()

        Dim sw As New Stopwatch
        sw.Start()

        'Reset these variables to false
        Dim ChangedNationAvoid As Boolean = False
        Dim ChangedStateAvoid As Boolean = False

        'Check Profile Setup before doing an Avoid change
        If CheckBoxCP1.Enabled AndAlso CheckBoxCP1.Checked Then
            ' Checked before any file is touched, so a missing profile folder stops the run with
            ' nothing half-applied.
            If Not Directory.Exists(ProfileLocation) Then 'The Sentinel location for profiles can't be found on the machine
                ButtonCP1.Enabled = True
                Cursor = Cursors.Arrow
                Common_PS_RF.Message(Me, "Unable to set Avoids - Sentinel profile location not found" & vbCr & vbCr & ProfileLocation & vbCr & vbCr & "Uncheck the Avoid box or set the Sentinel profile location in the System Parameters tab", False)
                Exit Sub
            End If
        End If

        If ComboBoxCP1.SelectedIndex = 0 OrElse ComboBoxCP1.SelectedIndex = 1 Then 'All and Selected Systems
            ButtonCP_Helper1("s_000000.hpd", ChangedNationAvoid, ChangedStateAvoid)
            ButtonCP_Helper1(GetStateFileName(), ChangedNationAvoid, ChangedStateAvoid)
            ' Called after both files, so the avoid changes gathered from each are written
            ' together.
            WriteAvoidFiles(ChangedNationAvoid, ChangedStateAvoid) 'Write the Avoid Lists to disk
            RefreshSelectedChannelLabels()
        ElseIf ComboBoxCP1.SelectedIndex = 2 OrElse ComboBoxCP1.SelectedIndex = 3 Then 'All Hierarchy and Selected Hierarchy
            'These two options have identical code in this method.
            'The difference stems from the line in the file that is processed in the sub method that distinguishes within the file.
            'The line verification is handled within
            Dim Changed As Boolean = False
            ' Changed is shared across both files, so a change in either triggers the rebuild
            ' below.
            ButtonCP_Helper2("s_000000.hpd", Changed, ChangedNationAvoid, ChangedStateAvoid)
            ButtonCP_Helper2(GetStateFileName(), Changed, ChangedNationAvoid, ChangedStateAvoid) 'because these two options have identical code in this method
            WriteAvoidFiles(ChangedNationAvoid, ChangedStateAvoid) 'Write the Avoid Lists to disk
            If Changed Then RestoreTree() 'Only restore the tree if the file has been changed
        End If

        'Marks the node if it has been changed
        If ChangedNationAvoid OrElse ChangedStateAvoid Then ColorAvoidsNodes()

        ButtonCP1.Enabled = True
        Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Order matters here. The selection and the expansion state are read before PopulateTree
    ''' replaces the nodes, and are applied only afterwards.
    ''' </summary>
    Private Sub RestoreTree()
        'Restoring the treeview is a complex process. When changes are made, the treeview restores as they were collapsed.
        'To achieve the previously expanded state, we have to save those treenodes that are expanded and then expand those nodes
        'to return the tree to how it was before it was collapsed
        Application.DoEvents()

        'Get the selected node name
        Dim SelectedNodeName As String = Nothing
        If TreeView1.SelectedNode IsNot Nothing Then SelectedNodeName = TreeView1.SelectedNode.Name

        'Save the tree state being the expanded state of each node
        Dim StateList As List(Of KeyValuePair(Of String, String)) = SaveTreeState(TreeView1.Nodes)

        'Populate the tree and show the selected services if requested
        'Requires StateList to compare with all the nodes to restore the tree state
        PopulateTree()

        'Restore the tree state
        Cursor = Cursors.WaitCursor
        TreeView1.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' BeginUpdate holds repaints while many nodes expand, so the tree is drawn once at
        ' EndUpdate.
        TreeView1.BeginUpdate()
        RestoreTreeState(StateList) 'Requires StateList to compare with all the nodes to restore the tree state
        TreeView1.EndUpdate()

        'Find previously selected node and select again. Make sure the control has focus
        Dim SelectedNode() As Windows.Forms.TreeNode = If(String.IsNullOrEmpty(SelectedNodeName), New Windows.Forms.TreeNode() {}, TreeView1.Nodes.Find(SelectedNodeName, True))
        ' Nodes are matched by Name across every level. If none has it, nothing is selected and
        ' focus is not moved.
        If SelectedNode.Length > 0 Then
            TreeView1.SelectedNode = SelectedNode(0)
            TreeView1.Focus()
        End If

        TreeView1.Cursor = Cursors.Arrow
    End Sub
#End Region

End Class
