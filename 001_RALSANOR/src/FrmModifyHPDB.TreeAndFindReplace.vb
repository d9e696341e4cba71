Option Compare Text

Imports System.IO

Partial Public Class FrmModifyHPDB
    Inherits BaseForm

#Region "Form and database selection"

    ''' <summary>
    ''' Starts from the HPDB folder of the program data (computer) and the Sentinel profile folder,
    ''' lists the states of hpdb.cfg and builds the tree.
    ''' </summary>
    Private Sub FrmModifyHPDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        LabelSD1.Text = Path.Combine(Main.ProgramDataFilesPath, "HPDB") & Path.DirectorySeparatorChar
        ProfileLocation = Main.SDSProfileLocation
        LabelSP3.Text = ProfileLocation
        RadioButtonSD1.Checked = True
        ComboBoxTT1.SelectedIndex = 0
        ComboBoxCP1.SelectedIndex = 0
        ComboBoxSP1.SelectedIndex = 0
        If ComboBoxFR1.Items.Count > 0 Then ComboBoxFR1.SelectedIndex = 0
        SelectDatabase()
        FormLoaded = True
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Close()
    End Sub

    ''' <summary>The Sentinel profile folder chosen here stays the program's, as the colour selector's does.</summary>
    Private Sub FrmModifyHPDB_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Main.SDSProfileLocation = ProfileLocation
    End Sub

    ''' <summary>Takes the folder of the chosen source (computer or scanner), reads its states and rebuilds the tree.</summary>
    Private Sub SelectDatabase()
        HPDBLocation = If(RadioButtonSD2.Checked, LabelSD2.Text, LabelSD1.Text)
        If HPDBLocation <> String.Empty AndAlso Not HPDBLocation.EndsWith(Path.DirectorySeparatorChar) Then HPDBLocation &= Path.DirectorySeparatorChar
        ComboBoxSS1.Items.Clear()
        Dim ConfigFile As String = HPDBLocation & "hpdb.cfg"
        If File.Exists(ConfigFile) Then
            For Each Line As String In File.ReadAllLines(ConfigFile)
                Dim Data() As String = Line.Split(ControlChars.Tab)
                If Data.Length > 3 AndAlso Data(0) = "StateInfo" Then ComboBoxSS1.Items.Add(New MyList(Data(3), Data(1)))
            Next
        End If
        AvoidNationList = ReadAvoidFile("avoid_000000.cfg")
        If ComboBoxSS1.Items.Count > 0 Then
            ComboBoxSS1.SelectedIndex = 0
        Else
            StateID = String.Empty
            RestoreTree()
        End If
    End Sub

    Private Function ReadAvoidFile(FileName As String) As List(Of String)
        Dim FullName As String = Path.Combine(ProfileLocation, FileName)
        If ProfileLocation = String.Empty OrElse Not File.Exists(FullName) Then Return New List(Of String)
        Return File.ReadAllLines(FullName).Where(Function(l) l.StartsWith("Avoid" & vbTab)).ToList
    End Function

    Private Sub ComboBoxSS1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSS1.SelectedIndexChanged
        Dim State As MyList = TryCast(ComboBoxSS1.SelectedItem, MyList)
        StateID = If(State Is Nothing, String.Empty, State.HiddenData)
        AvoidStateList = ReadAvoidFile(GetStateFileName().Replace("s_", "avoid_").Replace(".hpd", ".cfg"))
        RestoreTree()
    End Sub

    Private Sub RadioButtonSD_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonSD1.CheckedChanged, RadioButtonSD2.CheckedChanged
        If FormLoaded AndAlso CType(sender, RadioButton).Checked Then SelectDatabase()
    End Sub

    ''' <summary>Browse for the HPDB folder on the computer (ButtonSD1) or on the scanner's card (ButtonSD2).</summary>
    Private Sub ButtonSD_Click(sender As Object, e As EventArgs) Handles ButtonSD1.Click, ButtonSD2.Click
        Dim Target As Label = If(sender Is ButtonSD1, LabelSD1, LabelSD2)
        Using Dialog As New FolderBrowserDialog With {.SelectedPath = Target.Text}
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Target.Text = Dialog.SelectedPath & Path.DirectorySeparatorChar
        End Using
        If sender Is ButtonSD1 Then RadioButtonSD1.Checked = True Else RadioButtonSD2.Checked = True
        SelectDatabase()
    End Sub

    Private Sub ButtonSP2_Click(sender As Object, e As EventArgs) Handles ButtonSP2.Click
        Using Dialog As New FolderBrowserDialog With {.SelectedPath = ProfileLocation}
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ProfileLocation = Dialog.SelectedPath & Path.DirectorySeparatorChar
        End Using
        LabelSP3.Text = ProfileLocation
        SelectDatabase()
    End Sub

#End Region

#Region "System parameters"

    ''' <summary>
    ''' Changes the ID Search and the avoid of the checked (ButtonSP_Helper1) or of all
    ''' (ButtonSP_Helper2) conventional or trunked systems, in the nationwide and the state file.
    ''' </summary>
    Private Sub ButtonSP1_Click(sender As Object, e As EventArgs) Handles ButtonSP1.Click
        If Not CheckBoxSP1.Checked AndAlso Not CheckBoxSP2.Checked Then Exit Sub
        If TreeView1.Nodes.Count = 0 Then Exit Sub
        If CheckBoxSP2.Checked AndAlso Not Directory.Exists(ProfileLocation) Then
            Common_PS_RF.Message(Me, "Unable to set Avoids - Sentinel profile location not found" & vbCr & vbCr & ProfileLocation & vbCr & vbCr & "Uncheck the Avoid box or set the Sentinel profile location", False)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim ChangedNationAvoid As Boolean = False
        Dim ChangedStateAvoid As Boolean = False
        If ComboBoxSP1.SelectedIndex = 0 OrElse ComboBoxSP1.SelectedIndex = 1 Then 'Checked Systems
            ButtonSP_Helper1("s_000000.hpd", ChangedNationAvoid, ChangedStateAvoid)
            ButtonSP_Helper1(GetStateFileName(), ChangedNationAvoid, ChangedStateAvoid)
        Else 'All Systems
            Dim Changed As Boolean = False
            ButtonSP_Helper2("s_000000.hpd", Changed, ChangedNationAvoid, ChangedStateAvoid)
            ButtonSP_Helper2(GetStateFileName(), Changed, ChangedNationAvoid, ChangedStateAvoid)
            If Changed Then RestoreTree()
        End If
        WriteAvoidFiles(ChangedNationAvoid, ChangedStateAvoid)
        If ChangedNationAvoid OrElse ChangedStateAvoid Then ColorAvoidsNodes()
        ShowSelected(TreeView1.SelectedNode)
        Cursor = Cursors.Arrow
    End Sub

#End Region

#Region "Tree buttons"

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SetChecked(TreeView1.Nodes, False)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SetChecked(TreeView1.Nodes, True)
    End Sub

    Private Sub SetChecked(Nodes As TreeNodeCollection, Checked As Boolean)
        For Each Node As TreeNode In Nodes
            Node.Checked = Checked
            SetChecked(Node.Nodes, Checked)
        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        TreeView1.CollapseAll()
    End Sub

    ''' <summary>Opens the top nodes and their systems, so that departments and sites show.</summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        TreeView1.BeginUpdate()
        For Each Root As TreeNode In TreeView1.Nodes
            Root.Expand()
            For Each Node As TreeNode In Root.Nodes
                Node.Expand()
            Next
        Next
        TreeView1.EndUpdate()
    End Sub

#End Region

#Region "Tree"

    ''' <summary>The HPDB file of the chosen state: StateID "StateId=12" gives "s_000012.hpd".</summary>
    Private Function GetStateFileName() As String
        Dim Number As String = StateID.Replace("StateId=", String.Empty).Trim
        If Number = String.Empty OrElse Not IsNumericStr(Number) Then Number = "0"
        Return "s_" & CInt(Number).ToString("000000") & ".hpd"
    End Function

    ''' <summary>
    ''' Builds the tree from the nationwide file and the state file in HPDBLocation: one top node a
    ''' file (named Nationwide or after the state), then its Conventional and Trunk systems, their
    ''' groups and sites, and their channels and frequencies. Each node's Tag is its HPDB line, its
    ''' Text the name (field 3), and its Name the file and the object's own id, so that a rebuilt
    ''' tree has the same names.
    ''' </summary>
    Private Sub PopulateTree()
        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        SameStateStateID_0 = New List(Of String)
        For Each FileName As String In {"s_000000.hpd", GetStateFileName()}.Distinct
            Dim FullFileName As String = HPDBLocation & FileName
            If Not File.Exists(FullFileName) Then Continue For
            Dim Root As TreeNode = TreeView1.Nodes.Add(FileName, If(FileName = "s_000000.hpd", "Nationwide", If(ComboBoxSS1.Text <> String.Empty, ComboBoxSS1.Text, FileName)))
            Dim Parents As New Dictionary(Of String, TreeNode)
            Dim SystemData() As String = Nothing
            For Each Line As String In File.ReadAllLines(FullFileName)
                Dim Data() As String = Line.Split(ControlChars.Tab)
                ' The nationwide (StateId=0) systems whose area takes in the chosen state.
                If Data(0) = "AreaState" AndAlso Data.Length > 2 AndAlso SystemData IsNot Nothing AndAlso SystemData(2) = "StateId=0" AndAlso Data(2) = StateID Then SameStateStateID_0.Add(SystemData(1))
                If Data.Length < 4 Then Continue For
                If Data(0) = "Conventional" OrElse Data(0) = "Trunk" Then SystemData = Data
                Dim Parent As TreeNode = Nothing
                Select Case Data(0)
                    Case "Conventional", "Trunk"
                        Parent = Root
                    Case "C-Group", "T-Group", "Site", "C-Freq", "TGID", "T-Freq"
                        Parents.TryGetValue(Data(2), Parent)
                End Select
                If Parent Is Nothing Then Continue For
                Dim Node As TreeNode = Parent.Nodes.Add(FileName & vbTab & Data(0) & vbTab & Data(1), Data(3))
                Node.Tag = Line
                Parents(Data(1)) = Node
            Next
        Next
        TreeView1.EndUpdate()
        ColorAvoidsNodes()
    End Sub

    ''' <summary>The names of the expanded nodes, as "Name", "Expanded" pairs, in tree order.</summary>
    Private Function SaveTreeState(Nodes As TreeNodeCollection) As List(Of KeyValuePair(Of String, String))
        Dim State As New List(Of KeyValuePair(Of String, String))
        For Each Node As TreeNode In Nodes
            If Node.IsExpanded Then State.Add(New KeyValuePair(Of String, String)(Node.Name, "Expanded"))
            State.AddRange(SaveTreeState(Node.Nodes))
        Next
        Return State
    End Function

    ''' <summary>Expands again the nodes that SaveTreeState found expanded.</summary>
    Private Sub RestoreTreeState(State As List(Of KeyValuePair(Of String, String)))
        For Each Pair In State
            For Each Node As TreeNode In TreeView1.Nodes.Find(Pair.Key, True)
                Node.Expand()
            Next
        Next
    End Sub

    ''' <summary>Shows the avoided systems and channels (those in the nation or state avoid list) in red.</summary>
    Private Sub ColorAvoidsNodes()
        For Each Root As TreeNode In TreeView1.Nodes
            ColorAvoids(Root.Nodes, Nothing)
        Next
    End Sub

    Private Sub ColorAvoids(Nodes As TreeNodeCollection, System() As String)
        For Each Node As TreeNode In Nodes
            Dim Data() As String = If(Node.Tag Is Nothing, New String() {}, Node.Tag.ToString.Split(ControlChars.Tab))
            Dim Avoided As Boolean
            If Data.Length > 2 AndAlso (Data(0) = "Conventional" OrElse Data(0) = "Trunk") Then
                System = Data
                Avoided = IsAvoided(Data(2), Data(1))
            ElseIf System IsNot Nothing AndAlso Data.Length > 2 AndAlso (Data(0) = "C-Freq" OrElse Data(0) = "TGID") Then
                Avoided = IsAvoided(System(2), System(1) & vbTab & Data(2) & vbTab & Data(1))
            End If
            Node.ForeColor = If(Avoided, Color.Red, Color.Empty)
            ColorAvoids(Node.Nodes, System)
        Next
    End Sub

    Private Function IsAvoided(State As String, Id As String) As Boolean
        Dim Entry As String = "Avoid" & vbTab & State & vbTab & Id
        Return AvoidNationList.Contains(Entry) OrElse AvoidStateList.Contains(Entry)
    End Function

    ''' <summary>Shows the changed avoid state of the channels the user checked.</summary>
    Private Sub RefreshSelectedChannelLabels()
        ColorAvoidsNodes()
        If TreeView1.SelectedNode IsNot Nothing Then TreeView1.SelectedNode.EnsureVisible()
        ShowSelected(TreeView1.SelectedNode)
    End Sub

    ''' <summary>Shows a selected system under Selected System, a selected channel under Selected / Found Channel.</summary>
    Private Sub ShowSelected(Node As TreeNode)
        If Node Is Nothing OrElse Node.Tag Is Nothing Then Exit Sub
        Dim Data() As String = Node.Tag.ToString.Split(ControlChars.Tab)
        If Data(0) = "Conventional" OrElse Data(0) = "Trunk" Then
            LabelSP7.Text = Data(3)
            LabelSP9.Text = If(Data(0) = "Trunk" AndAlso Data.Length > 6, Data(6), String.Empty)
            LabelSP11.Text = If(Data(0) = "Trunk" AndAlso Data.Length > 7, Data(7), String.Empty)
            LabelSP13.Text = If(IsAvoided(Data(2), Data(1)), "On", "Off")
        ElseIf Data(0) = "C-Freq" OrElse Data(0) = "TGID" Then
            ShowChannel(Node)
        End If
    End Sub

    ''' <summary>
    ''' Writes the avoid lists that changed into the Sentinel profile folder: the nation list to
    ''' avoid_000000.cfg, the state list to the state's avoid file, one "Avoid" line an object.
    ''' </summary>
    Private Sub WriteAvoidFiles(ChangedNationAvoid As Boolean, ChangedStateAvoid As Boolean)
        If Not Directory.Exists(ProfileLocation) Then Exit Sub
        If ChangedNationAvoid Then File.WriteAllLines(Path.Combine(ProfileLocation, "avoid_000000.cfg"), AvoidNationList)
        If ChangedStateAvoid Then File.WriteAllLines(Path.Combine(ProfileLocation, GetStateFileName().Replace("s_", "avoid_").Replace(".hpd", ".cfg")), AvoidStateList)
    End Sub

#End Region

#Region "Find and replace"

    ''' <summary>
    ''' Takes the field chosen in ComboBoxFR2 (its hidden data: the column of the channel line, the
    ''' kind of value, the longest text and the parameter name) and shows the matching inputs:
    ''' kind 1 is typed text, kind 2 a value from a list, kind 3 Off or On.
    ''' </summary>
    Private Sub SetTypeandVisible()
        Dim Item As MyList = TryCast(ComboBoxFR2.SelectedItem, MyList)
        If Item Is Nothing Then Exit Sub
        Dim Fields() As String = Item.HiddenData.Split(ControlChars.Tab)
        Position = CInt(Val(Fields(0)))
        [Type] = CInt(Val(Fields(1)))
        DisplayTextLength = CInt(Val(Fields(2)))
        Parameter = If(Fields.Length > 5, Fields(5), String.Empty)

        ' The three kinds of input share one place on the page: text boxes, lists and Off / On boxes.
        TextBoxFR1.Visible = [Type] = 1
        TextBoxFR2.Visible = [Type] = 1
        ComboBoxFR3.Visible = [Type] = 2
        ComboBoxFR4.Visible = [Type] = 2
        CheckBoxFR5.Visible = [Type] = 3
        CheckBoxFR6.Visible = [Type] = 3
        ' No field of these lists is a tone; the note on alert colours is for the service type.
        For Each Unused As Control In New Control() {ComboBoxFR5, ComboBoxFR6, ComboBoxFR7, ComboBoxFR8, CheckBoxFR7, CheckBoxFR8}
            Unused.Visible = False
        Next
        LabelFR6.Visible = Parameter = "ServiceType"
        If [Type] = 1 Then
            If DisplayTextLength > 0 Then
                TextBoxFR1.MaxLength = DisplayTextLength
                TextBoxFR2.MaxLength = DisplayTextLength
            End If
            Exit Sub
        End If

        Dim Values() As String
        Select Case Parameter
            Case "Modulation" : Values = {"AUTO", "AM", "NFM", "FM"}
            Case "AudioType" : Values = {"ALL", "ANALOG", "DIGITAL"}
            Case "ServiceType" : Values = General.ServiceCodes().Select(Function(p) p(1)).ToArray
            Case "Delay" : Values = {"-10", "-5", "-2", "0", "1", "2", "5", "10", "30"}
            Case "AlertTone" : Values = {"Off", "1", "2", "3", "4", "5", "6", "7", "8", "9"}
            Case "AlertLight" : Values = {"Off", "Blue", "Red", "Magenta", "Green", "Cyan", "Yellow", "White"}
            Case "VolumeOffset" : Values = {"-3", "-2", "-1", "0", "1", "2", "3"}
            Case Else : Values = {"Off", "On"}
        End Select
        ComboBoxFR3.Items.Clear()
        ComboBoxFR4.Items.Clear()
        ComboBoxFR3.Items.AddRange(Values)
        ComboBoxFR4.Items.AddRange(Values)
    End Sub

    ''' <summary>The line kind of the channels that the chosen find list covers: C-Freq or TGID.</summary>
    Private Function FindLineKind() As String
        Return If(ComboBoxFR1.Text = "All Trunk Channels", "TGID", "C-Freq")
    End Function

    ''' <summary>
    ''' A value as the HPDB line keeps it: a frequency typed in MHz becomes Hz, a service type
    ''' name becomes its code; other values stay as they are.
    ''' </summary>
    Private Function StoredValue(Value As String) As String
        Select Case Parameter
            Case "Frequency"
                If Value.Contains(".") Then Return General.FormatFreq2_C(Value)
            Case "ServiceType"
                Dim Code As String = General.FindValueByValueInList(General.ServiceCodes(), Value)
                If Code <> String.Empty Then Return Code
        End Select
        Return Value
    End Function

    Private Function FindText() As String
        If [Type] = 3 Then Return If(CheckBoxFR5.Checked, "On", "Off")
        Return StoredValue(If([Type] = 1, TextBoxFR1.Text, ComboBoxFR3.Text).Trim)
    End Function

    Private Function ReplaceText() As String
        If [Type] = 3 Then Return If(CheckBoxFR6.Checked, "On", "Off")
        Return StoredValue(If([Type] = 1, TextBoxFR2.Text, ComboBoxFR4.Text).Trim)
    End Function

    ''' <summary>
    ''' True when the node is a channel of the chosen kind (every one with Find All) whose field
    ''' matches the find text: the whole field, or a part of it with Find Partial; * and ? are
    ''' wildcards; Match Case compares letter case.
    ''' </summary>
    Private Function IsMatch(Node As TreeNode) As Boolean
        If Node.Tag Is Nothing Then Return False
        Dim Data() As String = Node.Tag.ToString.Split(ControlChars.Tab)
        If Data(0) <> FindLineKind() OrElse Position >= Data.Length Then Return False
        If CheckBoxFR1.Checked Then Return True
        Dim Field As String = Data(Position)
        Dim Pattern As String = FindText()
        If Not CheckBoxFR4.Checked Then
            Field = Field.ToLowerInvariant
            Pattern = Pattern.ToLowerInvariant
        End If
        If CheckBoxFR2.Checked Then Pattern = "*" & Pattern & "*"
        Pattern = Pattern.Replace("[", "[[]").Replace("#", "[#]")
        Return Field Like Pattern
    End Function

    Private Function ChannelNodes() As List(Of TreeNode)
        Dim List As New List(Of TreeNode)
        AddChannelNodes(TreeView1.Nodes, List)
        Return List
    End Function

    Private Sub AddChannelNodes(Nodes As TreeNodeCollection, List As List(Of TreeNode))
        For Each Node As TreeNode In Nodes
            If Node.Nodes.Count = 0 Then List.Add(Node) Else AddChannelNodes(Node.Nodes, List)
        Next
    End Sub

    ''' <summary>Selects the next (or previous) matching channel after the selected node, and shows its values.</summary>
    Private Sub FindChannel(Forward As Boolean)
        Dim Nodes As List(Of TreeNode) = ChannelNodes()
        If Not Forward Then Nodes.Reverse()
        Dim Start As Integer = If(TreeView1.SelectedNode Is Nothing, -1, Nodes.IndexOf(TreeView1.SelectedNode))
        For i As Integer = Start + 1 To Nodes.Count - 1
            If IsMatch(Nodes(i)) Then
                TreeView1.SelectedNode = Nodes(i)
                Nodes(i).EnsureVisible()
                ShowChannel(Nodes(i))
                Exit Sub
            End If
        Next
        Common_PS_RF.Message(Me, "Not found", False)
    End Sub

    ''' <summary>Shows the values of a channel line under the Selected / Found Channel captions.</summary>
    Private Sub ShowChannel(Node As TreeNode)
        Dim Data() As String = Node.Tag.ToString.Split(ControlChars.Tab)
        Dim Columns() As Integer = If(Data(0) = "TGID", New Integer() {3, 4, 5, -1, 6, 7, -1, 8, 10, 11, 12, 13, 9}, New Integer() {3, 4, 5, 6, 7, 8, 9, 10, 12, 13, 14, 15, 11})
        Dim Labels() As Label = {LabelFR101, LabelFR102, LabelFR103, LabelFR104, LabelFR105, LabelFR106, LabelFR107, LabelFR108, LabelFR109, LabelFR110, LabelFR111, LabelFR112, LabelFR113}
        Dim Selected() As Label = {LabelCP3, LabelCP5, LabelCP7, LabelCP9, LabelCP11, LabelCP13, LabelCP15, LabelCP17, LabelCP19, LabelCP21, LabelCP23, LabelCP25, LabelCP27}
        For i As Integer = 0 To Labels.Length - 1
            Labels(i).Text = If(Columns(i) >= 0 AndAlso Columns(i) < Data.Length, Data(Columns(i)), String.Empty)
            Selected(i).Text = Labels(i).Text
        Next
        ' The avoid of a channel is kept in the avoid lists under its system (two levels up).
        If Node.Parent IsNot Nothing AndAlso Node.Parent.Parent IsNot Nothing AndAlso Node.Parent.Parent.Tag IsNot Nothing Then
            Dim System() As String = Node.Parent.Parent.Tag.ToString.Split(ControlChars.Tab)
            LabelCP5.Text = If(IsAvoided(System(2), System(1) & vbTab & Data(2) & vbTab & Data(1)), "On", "Off")
            LabelFR102.Text = LabelCP5.Text
        End If
    End Sub

    Private Sub ButtonFR1_Click(sender As Object, e As EventArgs) Handles ButtonFR1.Click
        FindChannel(False)
    End Sub

    Private Sub ButtonFR2_Click(sender As Object, e As EventArgs) Handles ButtonFR2.Click
        FindChannel(True)
    End Sub

    ''' <summary>The field with the find text replaced: the matched part with Replace Partial, else the whole field.</summary>
    Private Function Replaced(Field As String) As String
        If CheckBoxFR3.Checked AndAlso FindText() <> String.Empty Then
            Return Strings.Replace(Field, FindText().Replace("*", String.Empty).Replace("?", String.Empty), ReplaceText(), Compare:=If(CheckBoxFR4.Checked, CompareMethod.Binary, CompareMethod.Text))
        End If
        Return ReplaceText()
    End Function

    ''' <summary>
    ''' Replaces the field in the given channels, in their tags and in the HPDB files (a line is
    ''' found by its first four fields); the files are written once.
    ''' </summary>
    Private Sub ReplaceChannels(Nodes As List(Of TreeNode))
        If Nodes.Count = 0 Then Exit Sub
        For Each FileName As String In {"s_000000.hpd", GetStateFileName()}.Distinct
            Dim FullFileName As String = HPDBLocation & FileName
            If Not File.Exists(FullFileName) Then Continue For
            Dim Lines() As String = File.ReadAllLines(FullFileName)
            Dim Changed As Boolean
            For i As Integer = 0 To Lines.Length - 1
                Dim Data() As String = Lines(i).Split(ControlChars.Tab)
                For Each Node As TreeNode In Nodes
                    Dim NodeData() As String = Node.Tag.ToString.Split(ControlChars.Tab)
                    If Data.Length > Position AndAlso NodeData.Length > 3 AndAlso Data(0) = NodeData(0) AndAlso Data(1) = NodeData(1) AndAlso Data(2) = NodeData(2) AndAlso Data(3) = NodeData(3) Then
                        Data(Position) = Replaced(Data(Position))
                        If DisplayTextLength > 0 AndAlso Data(Position).Length > DisplayTextLength Then Data(Position) = Data(Position).Substring(0, DisplayTextLength)
                        Lines(i) = String.Join(vbTab, Data)
                        Node.Tag = Lines(i)
                        Node.Text = Data(3)
                        Changed = True
                        Exit For
                    End If
                Next
            Next
            If Changed Then File.WriteAllLines(FullFileName, Lines)
        Next
    End Sub

    Private Sub ButtonFR3_Click(sender As Object, e As EventArgs) Handles ButtonFR3.Click
        Dim Found As List(Of TreeNode) = ChannelNodes().Where(AddressOf IsMatch).ToList
        If CheckBoxFR9.Checked Then
            For Each Node As TreeNode In Found
                Node.Checked = True
            Next
        Else
            ReplaceChannels(Found)
        End If
        Common_PS_RF.Message(Me, Found.Count & " channels found", False)
    End Sub

    Private Sub ButtonFR4_Click(sender As Object, e As EventArgs) Handles ButtonFR4.Click
        Dim Node As TreeNode = TreeView1.SelectedNode
        If Node Is Nothing OrElse Not IsMatch(Node) Then Exit Sub
        ReplaceChannels(New List(Of TreeNode) From {Node})
        ShowChannel(Node)
    End Sub

    ''' <summary>Find All takes every channel of the chosen kind, so the find value is not used.</summary>
    Private Sub CheckBoxFR1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxFR1.CheckedChanged
        TextBoxFR1.Enabled = Not CheckBoxFR1.Checked
        ComboBoxFR3.Enabled = Not CheckBoxFR1.Checked
    End Sub

    ''' <summary>Only a partial find leaves a part of the field to replace.</summary>
    Private Sub CheckBoxFR2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxFR2.CheckedChanged
        CheckBoxFR3.Enabled = CheckBoxFR2.Checked
        If Not CheckBoxFR2.Checked Then CheckBoxFR3.Checked = False
    End Sub

    ''' <summary>The selected channel's values show when the Find and Replace page is opened or a channel is selected.</summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is TabPage4 AndAlso TreeView1.SelectedNode IsNot Nothing AndAlso TreeView1.SelectedNode.Nodes.Count = 0 AndAlso TreeView1.SelectedNode.Tag IsNot Nothing Then ShowChannel(TreeView1.SelectedNode)
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ShowSelected(e.Node)
    End Sub

#End Region

End Class
