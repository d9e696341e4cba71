Option Compare Text

Imports System.IO

Partial Public Class FrmModifyHPDB
    Inherits BaseForm

#Region "Tree"

    ''' <summary>The HPDB file of the chosen state: StateID "StateId=12" gives "s_000012.hpd".</summary>
    Private Function GetStateFileName() As String
        Dim Number As String = StateID.Replace("StateId=", String.Empty).Trim
        If Number = String.Empty OrElse Not IsNumericStr(Number) Then Number = "0"
        Return "s_" & CInt(Number).ToString("000000") & ".hpd"
    End Function

    ''' <summary>
    ''' Builds the tree from the nationwide file and the state file in HPDBLocation: one top node a
    ''' file, then its Conventional and Trunk systems, their groups and sites, and their channels
    ''' and frequencies. Each node's Tag is its HPDB line, its Text the name (field 3), and its
    ''' Name the file and the object's own id, so that a rebuilt tree has the same names.
    ''' </summary>
    Private Sub PopulateTree()
        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()
        For Each FileName As String In {"s_000000.hpd", GetStateFileName()}.Distinct
            Dim FullFileName As String = HPDBLocation & FileName
            If Not File.Exists(FullFileName) Then Continue For
            Dim Root As TreeNode = TreeView1.Nodes.Add(FileName, If(FileName = "s_000000.hpd", "Nationwide", FileName))
            Dim Parents As New Dictionary(Of String, TreeNode)
            For Each Line As String In File.ReadAllLines(FullFileName)
                Dim Data() As String = Line.Split(ControlChars.Tab)
                If Data.Length < 4 Then Continue For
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

        TextBoxFR1.Visible = [Type] = 1
        TextBoxFR2.Visible = [Type] = 1
        ComboBoxFR3.Visible = [Type] <> 1
        ComboBoxFR4.Visible = [Type] <> 1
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

#End Region

End Class
