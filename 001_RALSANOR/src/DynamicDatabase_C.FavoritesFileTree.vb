Option Compare Text

Imports System.IO
Imports System.Text

''' <summary>
''' The favorites file and its tree: every node's Tag is one tab-separated record of the file
''' (F-List, Conventional/Trunk, C-Group/T-Group/Site, C-Freq/TGID/T-Freq/UnitIds), its Text the
''' record's name. The grids show the records under the selected node.
''' </summary>
Partial Public Class DynamicDatabase_C

    Private Shared ReadOnly SystemTypes As String() = {"Conventional", "Trunk"}
    Private Shared ReadOnly GroupTypes As String() = {"C-Group", "T-Group", "Site"}
    Private Shared ReadOnly ChannelTypes As String() = {"C-Freq", "TGID", "T-Freq", "UnitIds"}
    ''' <summary>The record types each type of parent takes.</summary>
    Private Shared ReadOnly ChildTypes As New Dictionary(Of String, String()) From {
        {String.Empty, {"F-List"}}, {"F-List", SystemTypes}, {"Conventional", {"C-Group"}}, {"Trunk", {"T-Group", "Site"}},
        {"C-Group", {"C-Freq"}}, {"T-Group", {"TGID", "UnitIds"}}, {"Site", {"T-Freq"}}}
    ''' <summary>The grid columns that show two fields of a record, the one named and the next, as "first,second".</summary>
    Private Shared ReadOnly PairColumns As String() = {"EmergencyAlert", "EmergencyAlertLight", "AlertTone", "AlertLight"}

#Region "Record layout"

    ''' <summary>
    ''' The fields of a record type, one Object() a field: caption, index in the record,
    ''' conversion (as ExportConvertValues reads it), 1 when shown without all values, alignment
    ''' (1 left, 2 right) and the grid column name.
    ''' </summary>
    Friend Shared Function LookupTable(ByVal Type As String, ByVal SystemType As String) As ArrayList
        Dim Fields As String
        ' The report names a system by its system type (field 6): a trunked one has the Trunk fields.
        If Type = SystemType AndAlso Type <> String.Empty AndAlso Type <> "Conventional" Then Type = "Trunk"
        Select Case Type
            Case "F-List" : Fields = "Name:1:0:1:1|Monitor:4:0:1:1|Quick Key:5:0:1:2|Number Tag:6:0:1:2"
            Case "Conventional" : Fields = "Name:3:0:1:1|Avoid:4:0:1:1|System Type:6:0:1:1|Quick Key:7:0:1:2|Number Tag:8:0:1:2|Hold Time:9:0:0:2|Analog AGC:10:0:0:1|" &
                "Digital AGC:11:0:0:1|Digital Waiting Time:12:0:0:2|Digital Threshold Mode:13:0:0:1|Digital Threshold Level:14:0:0:2"
            Case "Trunk" : Fields = "Name:3:0:1:1|Avoid:4:0:1:1|System Type:6:0:1:1|ID Search:7:0:0:1|Emergency Alert:8:0:0:1|S Bit:10:0:0:1|NAC:11:0:0:1|Quick Key:12:0:1:2|" &
                "Number Tag:13:0:1:2|Hold Time:14:0:0:2|Analog AGC:15:0:0:1|Digital AGC:16:0:0:1|End Code:17:0:0:1|Priority ID Scan:18:0:0:1|Emergency Alert Light:19:0:0:1|TGID Format:21:0:0:1"
            Case "C-Group", "T-Group" : Fields = "Name:3:0:1:1|Avoid:4:0:1:1|Latitude:5:0:0:2|Longitude:6:0:0:2|Range:7:0:0:2|Quick Key:9:0:1:2" & If(Type = "C-Group", "|Filter:10:0:0:1", String.Empty)
            Case "Site" : Fields = "Name:3:0:1:1|Avoid:4:0:1:1|Latitude:5:0:0:2|Longitude:6:0:0:2|Range:7:0:0:2|Modulation:8:0:0:1|Band Type:9:0:0:1|Attenuator:12:0:0:1|" &
                "Digital Waiting Time:13:0:0:2|Digital Threshold Mode:14:0:0:1|Digital Threshold Level:15:0:0:2|Quick Key:16:0:1:2|NAC:17:0:0:1|Filter:18:0:0:1"
            Case "C-Freq" : Fields = "Name:3:0:1:1|Avoid:4:0:1:1|Frequency:5:0:1:2|Modulation:6:0:1:1|Audio Type:7:3:1:1|Service Type:8:0:1:1|Attenuator:9:0:0:1|Delay:10:2:0:2|" &
                "Volume Offset:11:0:0:2|Alert Tone:12:0:0:1|Alert Light:14:0:0:1|Number Tag:16:0:0:2|Priority:17:0:0:1"
            Case "TGID" : Fields = "Name:3:0:1:1|Avoid:4:0:1:1|TGID:5:0:1:2|Audio Type:6:0:1:1|Service Type:7:0:1:1|Delay:8:2:0:2|Volume Offset:9:0:0:2|Alert Tone:10:0:0:1|" &
                "Alert Light:12:0:0:1|Number Tag:14:0:0:2|Priority:15:0:0:1|TDMA Slot:16:0:0:2"
            Case "T-Freq" : Fields = "Avoid:4:0:1:1|Frequency:5:0:1:2|LCN:6:0:1:2|Color Code:7:0:1:2"
            Case "UnitIds" : Fields = "Name:3:0:1:1|Unit ID:4:0:1:2|Alert Tone:5:0:0:1|Alert Light:7:0:0:1"
            Case Else : Return New ArrayList
        End Select
        Dim List As New ArrayList
        For Each Field As String In Fields.Split("|"c)
            Dim p() As String = Field.Split(":"c)
            List.Add(New Object() {p(0), CInt(p(1)), CInt(p(2)), CInt(p(3)), CInt(p(4)), p(0).Replace(" ", String.Empty)})
        Next
        Return List
    End Function

    Private Shared Function RecordType(ByVal Node As TreeNode) As String
        If Node Is Nothing OrElse Node.Tag Is Nothing Then Return String.Empty
        Return Node.Tag.ToString.Split(vbTab(0))(0)
    End Function

    ''' <summary>The fields of a node's own record, the first line of its Tag.</summary>
    Private Shared Function RecordFields(ByVal Node As TreeNode) As String()
        Return Node.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)(0).Split(vbTab(0))
    End Function

    Private Shared Function NewRecord(ByVal ParamArray Fields() As String) As String
        Return String.Join(vbTab, Fields)
    End Function

    Private Shared Function NewNode(ByVal Record As String) As TreeNode
        Dim f() As String = Record.Split({vbCrLf}, StringSplitOptions.None)(0).Split(vbTab(0))
        Dim Name As String = If(f(0) = "F-List", If(f.Length > 1, f(1), String.Empty), If(f.Length > 3, f(3), String.Empty))
        If f(0) = "T-Freq" AndAlso f.Length > 5 Then Name = FormatFreq1_C(f(5))
        Return New TreeNode(Name) With {.Tag = Record}
    End Function

#End Region

#Region "Tables and grids"

    Private Function SetupTable(ByVal Type As String) As DataTable
        Dim Table As New DataTable(Type)
        For Each Field As Object() In LookupTable(Type, String.Empty)
            Table.Columns.Add(CStr(Field(5)), GetType(String))
        Next
        Table.Columns.Add("NodeHashCode", GetType(String))
        Return Table
    End Function

    Private Shared Sub FormatGrid(ByVal Grid As DataGridView, ByVal Source As BindingSource)
        Grid.AutoGenerateColumns = True
        ' The columns of a grid not shown yet may come only when it shows: each is hidden as it comes.
        AddHandler Grid.ColumnAdded, Sub(sender, e) If e.Column.Name = "NodeHashCode" Then e.Column.Visible = False
        ' A cell whose value a dialog sets (MyDataGridView_C's CellContentClick), or the grid menu
        ' alone (a talk group's audio type), is not opened for typing.
        AddHandler Grid.CellBeginEdit, Sub(sender, e) e.Cancel = PairColumns.Contains(Grid.Columns(e.ColumnIndex).Name) OrElse Grid.Columns(e.ColumnIndex).Name = "AudioType"
        Grid.DataSource = Source
    End Sub

    Private Sub SetupMisc()
        FileHeader = {"TargetModel" & vbTab & sdRoot, "FormatVersion" & vbTab & "1.00"}
        Label2.Text = DB_Fav_Msg1
    End Sub

    Private Sub SetupSystemsTable()
        DtSystems = SetupTable("Trunk")
        ' A conventional system's own fields (Digital Waiting Time and the threshold) have columns too.
        For Each Field As Object() In LookupTable("Conventional", String.Empty)
            If Not DtSystems.Columns.Contains(CStr(Field(5))) Then DtSystems.Columns.Add(CStr(Field(5)), GetType(String))
        Next
        BsSystems = New BindingSource With {.DataSource = DtSystems}
    End Sub

    ''' <summary>The systems grid, with an RRDB Changes button a row (grayed for a system not imported from RadioReference).</summary>
    Private Sub FormatSystemsGrid()
        FormatGrid(MyDataGridView_C_TP1_1, BsSystems)
        MyDataGridView_C_TP1_1.Columns.Insert(1, New DataGridViewButtonColumn With {.Name = "RRDBChanges", .HeaderText = "RRDB Changes", .Text = "RRDB Changes", .UseColumnTextForButtonValue = True})
    End Sub

    Private Sub SetupDepartmentsTable()
        DtDepartments = SetupTable("C-Group")
        BsDepartments = New BindingSource With {.DataSource = DtDepartments}
    End Sub

    Private Sub FormatDepartmentsGrid()
        FormatGrid(MyDataGridView_C_TP4_1, BsDepartments)
    End Sub

    Private Sub SetupSitesTable()
        DtSites = SetupTable("Site")
        BsSites = New BindingSource With {.DataSource = DtSites}
    End Sub

    Private Sub FormatSitesGrid()
        FormatGrid(MyDataGridView_C_TP5_1, BsSites)
    End Sub

    Private Sub SetupUnitIDsTable()
        DtUnitIDs = SetupTable("UnitIds")
        BsUnitIDs = New BindingSource With {.DataSource = DtUnitIDs}
    End Sub

    Private Sub FormatUnitIDsGrid()
        FormatGrid(MyDataGridView_C_TP6_1, BsUnitIDs)
    End Sub

    Private Sub SetupConvFrequenciesTable()
        DtConvFreqs = SetupTable("C-Freq")
        BsConvFreqs = New BindingSource With {.DataSource = DtConvFreqs}
    End Sub

    Private Sub FormatConvFrequenciesGrid()
        FormatGrid(MyDataGridView_C_TP15_1, BsConvFreqs)
    End Sub

    Private Sub SetupTrunkingFrequenciesTable()
        DtTrunkingFreqs = SetupTable("T-Freq")
        BsTrunkingFreqs = New BindingSource With {.DataSource = DtTrunkingFreqs}
    End Sub

    Private Sub FormatTrunkingFrequenciesGrid()
        FormatGrid(MyDataGridView_C_TP9_1, BsTrunkingFreqs)
    End Sub

    Private Sub SetupTGIDChannelsTable()
        DtTGIDChannels = SetupTable("TGID")
        BsTGIDChannels = New BindingSource With {.DataSource = DtTGIDChannels}
    End Sub

    Private Sub FormatTGIDChannelsGrid()
        FormatGrid(MyDataGridView_C_TP14_1, BsTGIDChannels)
    End Sub

    ''' <summary>The P25 band plan of a site: 16 plans (0 to F) of base frequency and spacing.</summary>
    Private Sub FormatP25BandPlanGrid()
        FormatBandPlanGrid(MyDataGridView_C_TP10_1, {"Plan", "Base", "Spacing"}, 16)
    End Sub

    ''' <summary>The Motorola band plan of a site: 6 plans of lower, upper, spacing and offset.</summary>
    Private Sub FormatMotorolaBandPlanGrid()
        FormatBandPlanGrid(MyDataGridView_C_TP11_1, {"Plan", "LowerFrequency", "UpperFrequency", "Spacing", "Offset"}, 6)
    End Sub

    Private Shared Sub FormatBandPlanGrid(ByVal Grid As DataGridView, ByVal Columns As String(), ByVal Rows As Integer)
        Grid.Columns.Clear()
        For Each Name As String In Columns
            Grid.Columns.Add(Name, Name.Replace("Frequency", " Frequency").Trim)
        Next
        Grid.Columns(0).ReadOnly = True
        For i As Integer = 0 To Rows - 1
            Grid.Rows.Add(Hex(i))
        Next
    End Sub

    Private Sub FormatLocationGrid()
        MyDataGridView_C_TP12_1.Columns.Clear()
        For Each Name As String In {"Latitude1", "Longitude1", "Latitude2", "Longitude2"}
            MyDataGridView_C_TP12_1.Columns.Add(Name, Name.Replace("1", " 1").Replace("2", " 2"))
        Next
    End Sub

    ''' <summary>The table of the grid that shows records of Type.</summary>
    Private Function TableOf(ByVal Type As String) As DataTable
        Select Case Type
            Case "Conventional", "Trunk" : Return DtSystems
            Case "C-Group", "T-Group" : Return DtDepartments
            Case "Site" : Return DtSites
            Case "UnitIds" : Return DtUnitIDs
            Case "C-Freq" : Return DtConvFreqs
            Case "T-Freq" : Return DtTrunkingFreqs
            Case "TGID" : Return DtTGIDChannels
            Case Else : Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Shows the records under a node and those beside it and beside each of its parents, each in
    ''' the grid of its type, and selects the tab of a leaf's type, or of its first record's.
    ''' </summary>
    Private Sub UpdateGrid(ByVal Node As TreeNode)
        If Node Is Nothing Then Exit Sub
        Dim Shown As TreeNode = If(Node.Nodes.Count = 0, Node, Node.Nodes(0))
        Dim ShownTable As DataTable = TableOf(RecordType(Shown))
        Dim Records As New List(Of TreeNode)(Node.Nodes.Cast(Of TreeNode))
        Dim Above As TreeNode = Node
        Do While Above.Parent IsNot Nothing
            Records.AddRange(Above.Parent.Nodes.Cast(Of TreeNode))
            Above = Above.Parent
        Loop
        ' An open cell edit ends here, while its row is still there to take it.
        FinishEdits()
        ClearTables()
        For Each Child As TreeNode In Records
            Dim Table As DataTable = TableOf(RecordType(Child))
            If Table Is Nothing Then Continue For
            Dim f() As String = RecordFields(Child)
            Dim Row As DataRow = Table.NewRow
            For Each Field As Object() In LookupTable(f(0), String.Empty)
                If Table.Columns.Contains(CStr(Field(5))) AndAlso CInt(Field(1)) < f.Length Then Row(CStr(Field(5))) = If(CStr(Field(5)) = "Frequency", FormatFreq1_C(f(CInt(Field(1)))), String.Join(",", f.Skip(CInt(Field(1))).Take(If(PairColumns.Contains(CStr(Field(5))), 2, 1))))
            Next
            Row("NodeHashCode") = CStr(Child.GetHashCode)
            Table.Rows.Add(Row)
        Next
        SetRRDBChangesButtons()
        If ShownTable Is Nothing Then Exit Sub
        For Each Grid As DataGridView In {MyDataGridView_C_TP1_1, MyDataGridView_C_TP4_1, MyDataGridView_C_TP5_1, MyDataGridView_C_TP6_1, MyDataGridView_C_TP9_1, MyDataGridView_C_TP14_1, MyDataGridView_C_TP15_1}
            If TypeOf Grid.DataSource Is BindingSource AndAlso CType(Grid.DataSource, BindingSource).DataSource Is ShownTable Then TabControl1.SelectedTab = CType(Grid.Parent, TabPage)
        Next
    End Sub

    ''' <summary>
    ''' The RRDB Changes cell of each Systems row, a button only for a system imported from
    ''' RadioReference. The rows of a sorted grid take their sorted places, and a column sort
    ''' makes them again, so the cells are set once the rows are all there.
    ''' </summary>
    Private Sub SetRRDBChangesButtons() Handles MyDataGridView_C_TP1_1.Sorted
        For Each Row As DataGridViewRow In MyDataGridView_C_TP1_1.Rows
            EnableRRDBChangesButton_C(General.FindNodeByHashCode(TreeView101.Nodes, CStr(Row.Cells("NodeHashCode").Value)), MyDataGridView_C_TP1_1, Row)
            ' Mono inserts a cell set in a row instead of replacing it: the replaced cell, now after it, goes.
            If Row.Cells.Count > MyDataGridView_C_TP1_1.Columns.Count Then Row.Cells.RemoveAt(Row.Cells("RRDBChanges").ColumnIndex + 1)
        Next
    End Sub

    ''' <summary>Ends the edits of the grids so the tables hold what is shown.</summary>
    Public Sub FinishEdits()
        For Each Grid As DataGridView In {MyDataGridView_C_TP1_1, MyDataGridView_C_TP4_1, MyDataGridView_C_TP5_1, MyDataGridView_C_TP6_1, MyDataGridView_C_TP9_1,
                                          MyDataGridView_C_TP10_1, MyDataGridView_C_TP11_1, MyDataGridView_C_TP12_1, MyDataGridView_C_TP14_1, MyDataGridView_C_TP15_1}
            If Grid IsNot Nothing Then Grid.EndEdit()
        Next
        WriteNodeTabs()
    End Sub

#End Region

#Region "File"

    ''' <summary>
    ''' Reads a favorites file into the tree: the header lines, then one node a record, each
    ''' under the last node of the level above it.
    ''' </summary>
    Private Sub ReadFavorites(ByVal FileName As String)
        TreeView101.Nodes.Clear()
        DBOpen = False
        If String.IsNullOrEmpty(FileName) OrElse Not File.Exists(FileName) Then
            Controls_DB_Close()
            Exit Sub
        End If
        LoadFavorites(File.ReadAllLines(FileName))
        FrmRRDBChanges_B_C.ExpandToLevel(TreeView101.Nodes, DBOpenExpandLevel)
    End Sub

    ''' <summary>Puts the lines of a favorites file into the tree, as ReadFavorites reads them.</summary>
    Private Sub LoadFavorites(ByVal Lines As IEnumerable(Of String))
        TreeView101.Nodes.Clear()
        Dim Header As New List(Of String)
        Dim Records As New List(Of String)
        For Each Line As String In Lines
            If Line.Trim = String.Empty Then Continue For
            Dim Type As String = Line.Split(vbTab(0))(0)
            If Type = "F-List" OrElse SystemTypes.Contains(Type) OrElse GroupTypes.Contains(Type) OrElse ChannelTypes.Contains(Type) Then
                Records.Add(Line)
            ElseIf Records.Count > 0 Then
                ' A line of another type (a band plan, a fleet map, an area) belongs to the record
                ' above it and stays in its node's Tag, one line after the other.
                Records(Records.Count - 1) &= vbCrLf & Line
            Else
                Header.Add(Line)
            End If
        Next
        If Header.Count > 0 Then FileHeader = Header.ToArray
        TreeView101.BeginUpdate()
        AdddNodes(TreeView101.Nodes, Records)
        TreeView101.EndUpdate()
        DBOpen = True
        Label2.Visible = False
        fMain.StatusBarDatabase()
    End Sub

    ''' <summary>The file: the header lines, then every node's record, parents before children.</summary>
    Private Function GetFavoritesText() As String
        Dim sb As New StringBuilder
        If FileHeader IsNot Nothing Then
            For Each Line As String In FileHeader
                sb.AppendLine(Line)
            Next
        End If
        Dim Walk As Action(Of TreeNodeCollection) = Nothing
        Walk = Sub(Nodes As TreeNodeCollection)
                   For Each Node As TreeNode In Nodes
                       sb.AppendLine(Node.Tag.ToString)
                       Walk(Node.Nodes)
                   Next
               End Sub
        Walk(TreeView101.Nodes)
        Return sb.ToString
    End Function

    Private Function GetDBHashCode_C() As Long
        Return GetFavoritesText.GetHashCode
    End Function

    ''' <summary>
    ''' Closes the file; with unsaved changes it first asks to save them. Returns True when the
    ''' user cancels.
    ''' </summary>
    Private Function CloseDBFile() As Boolean
        FinishEdits()
        If DBOpen AndAlso GetDBHashCode_C() <> DBHashCode Then
            Select Case MessageBox.Show(Me, "Save the changes" & If(DBFile_C = String.Empty, String.Empty, " to " & DBFile_C) & "?", Text, MessageBoxButtons.YesNoCancel)
                Case DialogResult.Cancel : Return True
                Case DialogResult.Yes
                    ' A file with no name yet goes through Save As; cancelling it keeps the file open.
                    SaveMenuItem_Click(Nothing, EventArgs.Empty)
                    If GetDBHashCode_C() <> DBHashCode Then Return True
            End Select
        End If
        TreeView101.SelectedNode = Nothing
        TreeView101.Nodes.Clear()
        DBOpen = False
        Controls_DB_Close()
        fMain.StatusBarDatabase()
        Return False
    End Function

    ''' <summary>The closed state: the message over the empty tree, no grids.</summary>
    Private Sub Controls_DB_Close()
        Label2.Text = DB_Fav_Msg1
        Label2.Visible = True
        ClearTables()
        UpdateCaption()
    End Sub

    ''' <summary>Empties the grids, so none keeps a row of a node no longer in the tree.</summary>
    Private Sub ClearTables()
        For Each Table As DataTable In {DtSystems, DtDepartments, DtSites, DtUnitIDs, DtConvFreqs, DtTrunkingFreqs, DtTGIDChannels}
            If Table IsNot Nothing Then Table.Rows.Clear()
        Next
    End Sub

    ''' <summary>The title: the file and a star while it holds unsaved changes.</summary>
    Private Sub UpdateCaption(Optional ByVal BypassGetHashCode As Boolean = False)
        Dim Changed As Boolean = DBOpen AndAlso Not BypassGetHashCode AndAlso GetDBHashCode_C() <> DBHashCode
        Text = "Favorites Editor" & If(DBOpen, " - " & DBFile_C, String.Empty) & If(Changed, " *", String.Empty)
    End Sub

    ''' <summary>Puts the file at the top of the recent files list (five at most).</summary>
    Private Sub AddToMRU_C(ByVal FileName As String)
        If String.IsNullOrEmpty(FileName) OrElse Not File.Exists(FileName) Then Exit Sub
        MRUList_C.Remove(FileName)
        MRUList_C.Insert(0, FileName)
        Do While MRUList_C.Count > 5
            MRUList_C.RemoveAt(MRUList_C.Count - 1)
        Loop
        SetMRUMenu_C()
    End Sub

    ''' <summary>
    ''' Forgets the RadioReference systems that an earlier file brought in; the systems of the new
    ''' file are taken from its records when it is compared.
    ''' </summary>
    Private Sub OldRRDBImportList()
        DeleteAfterAddTable = New List(Of TreeNode)
    End Sub

#End Region

#Region "Nodes"

    ''' <summary>
    ''' Adds records (as a favorites file holds them) under Nodes: a system under the last list,
    ''' a group or site under the last system, a channel under the last group or site.
    ''' </summary>
    Private Sub AdddNodes(ByVal Nodes As TreeNodeCollection, ByVal Records As List(Of String))
        Dim Lists As TreeNodeCollection = Nodes
        Dim Systems As TreeNodeCollection = Nodes
        Dim Groups As TreeNodeCollection = Nodes
        Dim Channels As TreeNodeCollection = Nodes
        For Each Record As String In Records
            Dim Node As TreeNode = NewNode(Record)
            Dim Type As String = RecordType(Node)
            If Type = "F-List" Then
                Lists.Add(Node)
                Systems = Node.Nodes
            ElseIf SystemTypes.Contains(Type) Then
                Systems.Add(Node)
                Groups = Node.Nodes
            ElseIf GroupTypes.Contains(Type) Then
                Groups.Add(Node)
                Channels = Node.Nodes
            ElseIf ChannelTypes.Contains(Type) Then
                Channels.Add(Node)
            End If
        Next
    End Sub

    Private Function FindNodeByTag(ByVal Nodes As TreeNodeCollection, ByVal Tag As String) As TreeNode
        For Each Node As TreeNode In Nodes
            If Node.Tag IsNot Nothing AndAlso Node.Tag.ToString = Tag Then Return Node
            Dim Found As TreeNode = FindNodeByTag(Node.Nodes, Tag)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    ''' <summary>A name no favorites list has yet: Name, or Name 2, Name 3 ...</summary>
    Private Function GetNewNodeName_C(ByVal Name As String) As String
        Dim Names As New HashSet(Of String)(TreeView101.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text), StringComparer.OrdinalIgnoreCase)
        Dim NewName As String = Name
        Dim i As Integer = 1
        Do While Names.Contains(NewName)
            i += 1
            NewName = Name & " " & i
        Loop
        Return NewName
    End Function

    ''' <summary>
    ''' A new node: the type's default record with the given fields (index, value) put in where
    ''' a value is given.
    ''' </summary>
    Private Shared Function NewDefaultNode(ByVal Defaults As String, ByVal ParamArray Fields() As Object) As TreeNode
        Dim f() As String = Defaults.Split(vbTab(0))
        For i As Integer = 0 To Fields.Length - 2 Step 2
            Dim Value As String = CStr(Fields(i + 1))
            If Not String.IsNullOrEmpty(Value) Then f(CInt(Fields(i))) = Value
        Next
        Return NewNode(String.Join(vbTab, f))
    End Function

    Public Function GetFListDefaults_C() As String
        Return NewRecord("F-List", String.Empty, String.Empty, "Off", "On", "Off", "Off")
    End Function

    Public Function GetSystemConvDefaults_C() As String
        Return NewRecord("Conventional", String.Empty, String.Empty, String.Empty, "Off", String.Empty, "Conventional", "Off", "Off", "0", "Off", "Off", "400", "Manual", "8")
    End Function

    Public Function GetSystemTrunkDefaults_C() As String
        Return NewRecord("Trunk", String.Empty, String.Empty, String.Empty, "Off", String.Empty, "P25Standard", "Off", "Off", "Auto", "Ignore", "Srch", "Off", "Off", "0",
                         "Off", "Off", "Analog", "On", "Off", "On", String.Empty)
    End Function

    Public Function GetCGroupDefaults_C() As String
        Return NewRecord("C-Group", String.Empty, String.Empty, String.Empty, "Off", "00.000000N", "000.000000W", "0.0", "Circle", "Off", "Global")
    End Function

    Public Function GetTGroupDefaults_C() As String
        Return NewRecord("T-Group", String.Empty, String.Empty, String.Empty, "Off", "00.000000N", "000.000000W", "0.0", "Circle", "Off")
    End Function

    Public Function GetSiteDefaults_C() As String
        Return NewRecord("Site", String.Empty, String.Empty, String.Empty, "Off", "00.000000N", "000.000000W", "0.0", "AUTO", "Standard", "Wide", "Circle", "Off", "400",
                         "Manual", "8", "Off", "Srch", "Global")
    End Function

    Public Function GetCFreqDefaults_C() As String
        Return NewRecord("C-Freq", String.Empty, String.Empty, String.Empty, "Off", "0", "AUTO", String.Empty, "21", "Off", "2", "0", "Off", "Auto", "Off", "On", "Off", "Off")
    End Function

    Public Function GetTFreqDefaults_C() As String
        Return NewRecord("T-Freq", String.Empty, String.Empty, String.Empty, "Off", "0", "0", "Srch")
    End Function

    Public Function GetTGIDDefaults_C() As String
        Return NewRecord("TGID", String.Empty, String.Empty, String.Empty, "Off", "0", "ALL", "21", "2", "0", "Off", "Auto", "Off", "On", "Off", "Off", "Any")
    End Function

    Public Function GetUIDDefaults_C() As String
        Return NewRecord("UnitIds", String.Empty, String.Empty, String.Empty, "0", "Off", "Auto", "Off", "On")
    End Function

    Private Function AddNodeFList(ByVal Name As String) As TreeNode
        Return NewDefaultNode(GetFListDefaults_C, 1, Name)
    End Function

    Public Function AddNodeTrunk(ByVal Name As String, ByVal SystemType As String, ByVal IDSearch As String, ByVal TGIDFormat As String) As TreeNode
        Return NewDefaultNode(GetSystemTrunkDefaults_C, 3, Name, 6, SystemType, 7, IDSearch, 21, TGIDFormat)
    End Function

    Public Function AddNodeSite(ByVal Name As String, ByVal Latitude As String, ByVal Longitude As String, ByVal Range As String, ByVal Modulation As String, ByVal BandType As String, ByVal NAC As String) As TreeNode
        Return NewDefaultNode(GetSiteDefaults_C, 3, Name, 5, Latitude, 6, Longitude, 7, Range, 8, Modulation, 9, BandType, 17, NAC)
    End Function

    Public Function AddNodeTGroup(ByVal Name As String, ByVal Latitude As String, ByVal Longitude As String, ByVal Range As String) As TreeNode
        Return NewDefaultNode(GetTGroupDefaults_C, 3, Name, 5, Latitude, 6, Longitude, 7, Range)
    End Function

    Private Function AddNodeCFreq(ByVal Name As String, ByVal Frequency As String, ByVal Tone As String, ByVal Modulation As String, ByVal ServiceType As String, ByVal NumberTag As String) As TreeNode
        Return NewDefaultNode(GetCFreqDefaults_C, 3, Name, 5, Frequency, 6, Modulation, 7, Tone, 8, ServiceType, 16, NumberTag)
    End Function

    Public Function AddNodeTFreq(ByVal Frequency As String, ByVal LCN As String, ByVal ColorCode As String, ByVal Reserve As String) As TreeNode
        Return NewDefaultNode(GetTFreqDefaults_C, 3, Reserve, 5, Frequency, 6, LCN, 7, ColorCode)
    End Function

    Public Function AddNodeTGID(ByVal Name As String, ByVal TGID As String, ByVal AudioType As String, ByVal TDMASlot As String, ByVal ServiceType As String, ByVal NumberTag As String) As TreeNode
        Return NewDefaultNode(GetTGIDDefaults_C, 3, Name, 5, TGID, 6, AudioType, 7, ServiceType, 14, NumberTag, 16, TDMASlot)
    End Function

    Private Function AddNodeUID(ByVal Name As String, ByVal UnitID As String) As TreeNode
        Return NewDefaultNode(GetUIDDefaults_C, 3, Name, 4, UnitID)
    End Function

    ''' <summary>A tab-separated record with the field at Pos replaced.</summary>
    Public Function ReplaceArray_C(ByVal ArrayString As String, ByVal Pos As Integer, ByVal ReplaceElement As String) As String
        Dim f() As String = ArrayString.Split(vbTab(0))
        If Pos >= 0 AndAlso Pos < f.Length Then f(Pos) = ReplaceElement
        Return String.Join(vbTab, f)
    End Function

    ''' <summary>The system node that a node stands in (level 1), or Nothing above it.</summary>
    Private Shared Function SystemNodeOf(ByVal Node As TreeNode) As TreeNode
        Do While Node IsNot Nothing AndAlso Node.Level > 1
            Node = Node.Parent
        Loop
        If Node Is Nothing OrElse Node.Level <> 1 Then Return Nothing
        Return Node
    End Function

    ''' <summary>The system type (field 6) of the system that a node stands in.</summary>
    Public Function GetSystemType_C(ByVal Node As TreeNode) As String
        Dim Sys As TreeNode = SystemNodeOf(Node)
        If Sys Is Nothing Then Return String.Empty
        Dim f() As String = Sys.Tag.ToString.Split(vbTab(0))
        Return If(f.Length > 6, f(6), String.Empty)
    End Function

    ''' <summary>"Favorite • System" for the favorites list and system that a node stands in.</summary>
    Public Function GetFavoriteSystemName(ByVal Node As TreeNode) As String
        Dim Sys As TreeNode = SystemNodeOf(Node)
        If Sys Is Nothing Then Return String.Empty
        Return Sys.Parent.Text & " " & Chr(149) & " " & Sys.Text
    End Function

    ''' <summary>
    ''' Fills a list with "ALL FAVORITES", then for each favorites list "List • ALL SYSTEMS" and
    ''' "List • System" for each of its systems, the system node's hash code as hidden data.
    ''' </summary>
    Public Sub GetDatabaseSystemsWithSystemName(ByVal Box As ComboBox)
        Box.Items.Clear()
        Box.Items.Add(New MyList("ALL FAVORITES", String.Empty))
        For Each List As TreeNode In TreeView101.Nodes
            Box.Items.Add(New MyList(List.Text & " " & Chr(149) & " ALL SYSTEMS", String.Empty))
            For Each Sys As TreeNode In List.Nodes
                Box.Items.Add(New MyList(List.Text & " " & Chr(149) & " " & Sys.Text, CStr(Sys.GetHashCode)))
            Next
        Next
        Box.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Sets the system type of the selected system to NewType. Only a change within the same
    ''' kind of system (conventional or trunked) is made.
    ''' </summary>
    Public Function ChangeSystemType(ByVal OldType As String, ByVal NewType As String) As Boolean
        Dim Sys As TreeNode = SystemNodeOf(TreeView101.SelectedNode)
        If Sys Is Nothing Then Return False
        If (OldType = "Conventional") <> (NewType = "Conventional") Then Return False
        Sys.Tag = ReplaceArray_C(Sys.Tag.ToString, 6, NewType)
        Return True
    End Function

    ''' <summary>Deletes the selected nodes, after asking when Prompt is True.</summary>
    Public Sub DeleteNodes(ByVal Prompt As Boolean)
        Dim Nodes As New List(Of TreeNode)(TreeView101.SelectedNodes)
        If Nodes.Count = 0 Then Exit Sub
        If Prompt AndAlso MessageBox.Show(Me, "Delete " & If(Nodes.Count = 1, Nodes(0).Text, Nodes.Count & " Nodes") & "?", Text, MessageBoxButtons.OKCancel) <> DialogResult.OK Then Exit Sub
        Dim Parent As TreeNode = Nodes.OrderBy(Function(n) n.Level)(0).Parent
        TreeView101.SelectedNode = Nothing
        For Each Node As TreeNode In Nodes
            Node.Remove()
        Next
        ClearTables()
        UpdateGrid(Parent)
        UpdateCaption()
    End Sub

#End Region

#Region "Imports"

    ''' <summary>The favorites list to import into: the one with NodeHashCode, else a new one.</summary>
    Private Function ImportTarget(ByVal FavoriteList As String, ByVal NodeHashCode As String) As TreeNode
        Dim Target As TreeNode = Nothing
        If Not String.IsNullOrEmpty(NodeHashCode) Then Target = General.FindNodeByHashCode(TreeView101.Nodes, NodeHashCode)
        If Target Is Nothing Then
            Target = AddNodeFList(GetNewNodeName_C(If(String.IsNullOrEmpty(FavoriteList), "Favorite Import", FavoriteList)))
            TreeView101.Nodes.Add(Target)
        End If
        Return Target
    End Function

    ''' <summary>
    ''' Imports the records that the RadioReference screens hand over, into a favorites list of
    ''' the editor, or of Tree (RRDB Changes) under a list of its own. The RadioReference lines
    ''' become favorites records; records already in the favorites file format are added as they are.
    ''' </summary>
    Public Sub ImportRR(ByVal NodeList As List(Of String), ByVal FavoriteList As String, ByVal NodeHashCode As String, ByVal Tree As TreeView, ByVal Level As Integer, ByVal SelectAdded As Boolean)
        If NodeList Is Nothing OrElse NodeList.Count = 0 Then Exit Sub
        Dim Target As TreeNode
        If Tree Is TreeView101 Then
            Target = ImportTarget(FavoriteList, NodeHashCode)
        Else
            Target = AddNodeFList(FavoriteList)
            Tree.Nodes.Add(Target)
        End If
        AdddNodes(Target.Nodes, NodeList.Select(Function(Line) FavoritesRecord(Line, Tree Is TreeView101)).ToList)
        If SelectAdded OrElse Tree.SelectedNode Is Nothing Then Tree.SelectedNode = Target
    End Sub

    ''' <summary>
    ''' A RadioReference line (SIN, GIN, SIF, CIN, TIN or TFQ, comma-separated as the import window
    ''' and RRDB Changes build them) as a favorites record, each value in its field. Its
    ''' RadioReference part (from "RR=" on) follows the record: with Stamp in an RDB line with the
    ''' time of the import, else on a line of its own. Other lines are returned as they are.
    ''' </summary>
    Private Function FavoritesRecord(ByVal Line As String, ByVal Stamp As Boolean) As String
        Dim f() As String = (Line & New String(","c, 20)).Split(","c)
        Dim Location As Func(Of String, String, String, String) = Function(Value, Positive, Negative) If(Val(Value) < 0, (-Val(Value)).ToString("0.000000", Globalization.CultureInfo.InvariantCulture) & Negative, Val(Value).ToString("0.000000", Globalization.CultureInfo.InvariantCulture) & Positive)
        Dim Node As TreeNode
        Select Case f(0)
            Case "SIN"
                Node = If(f(2) = "CNV", NewDefaultNode(GetSystemConvDefaults_C, 3, f(3)), AddNodeTrunk(f(3), f(2), String.Empty, String.Empty))
            Case "GIN"
                Node = NewDefaultNode(If(f(2) = "T", GetTGroupDefaults_C, GetCGroupDefaults_C), 3, f(3), 5, Location(f(4), "N", "S"), 6, Location(f(5), "E", "W"), 7, f(6))
            Case "SIF"
                Node = NewDefaultNode(GetSiteDefaults_C, 3, f(3), 5, Location(f(4), "N", "S"), 6, Location(f(5), "E", "W"), 7, f(6), If(f(2) = "Narrow" OrElse f(2) = "Wide", 10, 9), f(2))
            Case "CIN"
                ' The tone as "167.9 PL" or "023 DPL", the mode as its name or number.
                Dim Tone As String = If(f(4).Contains("DPL"), "TONE=D", If(f(4).Contains("PL"), "TONE=C", String.Empty))
                If Tone <> String.Empty Then Tone &= f(4).Replace("DPL", String.Empty).Replace("PL", String.Empty).Trim
                Dim Modulation As String = If(f(5) = "FM" OrElse f(5) = "1", "FM", If(f(5) = "AM" OrElse f(5) = "3", "AM", If(f(5) = "FMN" OrElse f(5) = "4", "NFM", String.Empty)))
                Node = NewDefaultNode(GetCFreqDefaults_C, 3, f(2), 4, If(f(14) = "1", "On", "Off"), 5, FormatFreq4_C(f(3)), 6, Modulation, 7, Tone, 8, f(7))
            Case "TIN"
                Node = NewDefaultNode(GetTGIDDefaults_C, 3, f(2), 4, If(f(8) = "1", "On", "Off"), 5, f(3), 7, f(7), 16, f(4))
            Case "TFQ"
                Node = AddNodeTFreq(FormatFreq4_C(f(2)), f(3), f(4), String.Empty)
            Case Else
                Return Line
        End Select
        If RREqual(Line) > -1 Then
            If Stamp Then AppendRRNode(Node, Line) Else Node.Tag = Node.Tag.ToString & vbCrLf & GetRRInfo(Line.Replace(",", vbTab))
        End If
        Return Node.Tag.ToString
    End Function

    ''' <summary>
    ''' Adds log rows (Name, Frequency or TGID, Tone, Modulation, Unit ID, Unit ID name) as
    ''' channels of a new conventional or trunked system of the favorites list, and their unit IDs
    ''' to the trunked system's group.
    ''' </summary>
    Private Sub ImportLogRows(ByVal Rows As ArrayList, ByVal FavoriteList As String, ByVal NodeHashCode As String, ByVal SystemName As String)
        If Rows Is Nothing OrElse Rows.Count = 0 Then Exit Sub
        Dim Target As TreeNode = ImportTarget(FavoriteList, NodeHashCode)
        Dim Conv As TreeNode = Nothing, ConvGroup As TreeNode = Nothing, Trunk As TreeNode = Nothing, TrunkGroup As TreeNode = Nothing
        Dim Trunked As Func(Of TreeNode) = Function()
                                               If Trunk Is Nothing Then
                                                   Trunk = NewNode(NewRecord("Trunk", String.Empty, String.Empty, SystemName, "Off", String.Empty, "P25Standard", "Off"))
                                                   TrunkGroup = NewNode(NewRecord("T-Group", String.Empty, String.Empty, SystemName, "Off", "0", "0", "0", "Circle", "Off"))
                                                   Trunk.Nodes.Add(TrunkGroup)
                                                   Target.Nodes.Add(Trunk)
                                               End If
                                               Return TrunkGroup
                                           End Function
        For Each Row As String In Rows
            Dim f() As String = Row.Split({vbTab, ","}, StringSplitOptions.None)
            If f.Length < 2 Then Continue For
            Dim Name As String = f(0).Trim, FreqTGID As String = f(1).Trim
            If FreqTGID.Contains(".") Then
                If Conv Is Nothing Then
                    Conv = NewNode(NewRecord("Conventional", String.Empty, String.Empty, SystemName, "Off", String.Empty, "Conventional", "Off", "Off"))
                    ConvGroup = NewNode(NewRecord("C-Group", String.Empty, String.Empty, SystemName, "Off", "0", "0", "0", "Circle", "Off", "Global"))
                    Conv.Nodes.Add(ConvGroup)
                    Target.Nodes.Add(Conv)
                End If
                ConvGroup.Nodes.Add(AddNodeCFreq(Name, FormatFreq4_C(FreqTGID), If(f.Length > 2, f(2).Trim, String.Empty), If(f.Length > 3, f(3).Trim, String.Empty), String.Empty, String.Empty))
            ElseIf FreqTGID <> String.Empty Then
                Trunked().Nodes.Add(AddNodeTGID(Name, FreqTGID, String.Empty, String.Empty, String.Empty, String.Empty))
            End If
            If f.Length > 5 AndAlso f(4).Trim <> String.Empty Then Trunked().Nodes.Add(AddNodeUID(f(5).Trim, f(4).Trim))
        Next
    End Sub

    Private Sub ImportHistoryLog(ByVal Rows As ArrayList, ByVal FavoriteList As String, ByVal NodeHashCode As String)
        ImportLogRows(Rows, FavoriteList, NodeHashCode, "History Log")
    End Sub

    Private Sub ImportUIDLog(ByVal Rows As ArrayList, ByVal FavoriteList As String, ByVal NodeHashCode As String)
        ImportLogRows(Rows, FavoriteList, NodeHashCode, "UID Log")
    End Sub

    Private Sub ImportFTOLog(ByVal Rows As ArrayList, ByVal FavoriteList As String, ByVal NodeHashCode As String)
        ImportLogRows(Rows, FavoriteList, NodeHashCode, "FTO Log")
    End Sub

#End Region

#Region "Statistics"

    ''' <summary>
    ''' Counts of the tree: favorites, conventional and trunked systems, conventional and trunked
    ''' groups, sites, conventional frequencies, TGIDs, trunk frequencies and unit IDs (ten counts,
    ''' in the order of the report's rows).
    ''' </summary>
    Private Function EnumerateTreeViewGetStats() As Integer()
        Dim Stats(9) As Integer
        Dim Walk As Action(Of TreeNodeCollection) = Nothing
        Walk = Sub(Nodes As TreeNodeCollection)
                   For Each Node As TreeNode In Nodes
                       Dim f() As String = Node.Tag.ToString.Split(vbTab(0))
                       Select Case f(0)
                           Case "F-List" : Stats(0) += 1
                           Case "Conventional" : Stats(1) += 1
                           Case "Trunk" : Stats(2) += 1
                           Case "C-Group" : Stats(3) += 1
                           Case "T-Group" : Stats(4) += 1
                           Case "Site" : Stats(5) += 1
                           Case "C-Freq" : Stats(6) += 1
                           Case "TGID" : Stats(7) += 1
                           Case "T-Freq" : Stats(8) += 1
                           Case "UnitIds" : Stats(9) += 1
                       End Select
                       Walk(Node.Nodes)
                   Next
               End Sub
        Walk(TreeView101.Nodes)
        Return Stats
    End Function

    ''' <summary>
    ''' The quick key names, each at its node's own quick key: (f, 0, 0) the favorites list with
    ''' quick key f, (f, s + 1, 0) its system with quick key s, (f, s + 1, d + 1) that system's
    ''' group or site with quick key d. A node with no quick key is left out, with what is under it.
    ''' </summary>
    Private Function EnumerateTreeViewGetSystemSiteKeys() As String(,,)
        Dim Keys(99, 100, 100) As String
        Dim Key As Func(Of TreeNode, Integer) = Function(Node)
                                                    Dim k As Integer
                                                    Return If(Integer.TryParse(FindReplaceField(Node, "Quick Key"), k) AndAlso k >= 0 AndAlso k <= 99, k, -1)
                                                End Function
        For Each List As TreeNode In TreeView101.Nodes.Cast(Of TreeNode).Where(Function(n) Key(n) >= 0)
            Keys(Key(List), 0, 0) = List.Text
            For Each Sys As TreeNode In List.Nodes.Cast(Of TreeNode).Where(Function(n) Key(n) >= 0)
                Keys(Key(List), Key(Sys) + 1, 0) = Sys.Text
                For Each Dep As TreeNode In Sys.Nodes.Cast(Of TreeNode).Where(Function(n) Key(n) >= 0)
                    Keys(Key(List), Key(Sys) + 1, Key(Dep) + 1) = Dep.Text
                Next
            Next
        Next
        Return Keys
    End Function

#End Region

End Class
