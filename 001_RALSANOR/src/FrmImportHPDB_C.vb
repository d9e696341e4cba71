' Browses a database of systems, groups and frequencies stored as tab-separated text files in the
' folder given to the constructor, and sends chosen systems or groups into a favorites list.
' InitializeHPDB reads hpdb.cfg once to build country, state and county nodes, giving each county
' three empty scope placeholders. Each expand calls GetVisibleNodes, which loads the .hpd files
' into a county the first time its placeholders come into view. Node tags keep the raw file lines:
' AfterSelect splits them again to fill the grid, and the Append Favorites command gathers the
' same lines, fills blank fields with defaults and passes them to Main.DynDB_C.Import. Option
' Compare Text makes every string = and Select Case here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.IO

Public Class FrmImportHPDB_C
    ''' <summary>
    ''' Every Nationwide, Statewide and County Systems placeholder created in InitializeHPDB;
    ''' GetVisibleNodes scans it after each expand to find counties whose placeholders have just
    ''' come into view.
    ''' </summary>
    Private NodesList As List(Of TreeNode)
    ''' <summary>
    ''' County nodes whose .hpd files have already been read; checking it keeps a county from being
    ''' loaded twice, which would duplicate every system under its placeholders.
    ''' </summary>
    Private NodesProcessed As List(Of TreeNode)
    ''' <summary>
    ''' Set once the split container's original colors are captured and the dark-mode handler is
    ''' attached, so later VisibleChanged events do nothing.
    ''' </summary>
    Private _FlagSplitContainer As Boolean
    ''' <summary>
    ''' Colors captured before any dark-mode change, so switching back to light mode restores them
    ''' exactly.
    ''' </summary>
    Private _OriginalBackColorSplitContainer As Color
    Private _OriginalForeColorSplitContainer As Color
    Private _OriginalPanel1BackColorSplitContainer As Color
    Private _OriginalPanel1ForeColorSplitContainer As Color
    Private _OriginalPanel2BackColorSplitContainer As Color
    Private _OriginalPanel2ForeColorSplitContainer As Color
    ''' <summary>
    ''' Folder holding hpdb.cfg and the s_NNNNNN.hpd files; every file path here is this folder, a
    ''' backslash and a file name.
    ''' </summary>
    Private _HPDBLocation As String

    ''' <summary>
    ''' The folder must be set here because Load calls InitializeHPDB, which reads from it straight
    ''' away.
    ''' </summary>
    Public Sub New(HPDBLocation As String)
        InitializeComponent()
        _HPDBLocation = HPDBLocation
    End Sub

    ''' <summary>
    ''' Restores the size, position and splitter distance that the Closed handler saved in Main,
    ''' then builds the top of the tree.
    ''' </summary>
    Private Sub FrmImportHPDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)
        Location = Main.ImportHPDBLocation_C
        Size = Main.ImportHPDBSize_C
        Common_PS_RF.CheckFormLocation(Me)
        ' The splitter distance is only applied when the container has width, so a zero-width
        ' container is never given a distance it cannot hold.
        If SplitContainer1.Width > 0 Then
            SplitContainer1.SplitterDistance = Main.ImportHPDB_Splitter
        End If
        ' InitializeHPDB may close the form itself when hpdb.cfg is missing.
        InitializeHPDB()
    End Sub

    ''' <summary>
    ''' Escape closes the form, which runs the Closed handler that saves its layout.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Saves the layout into Main so the next Load restores it, and clears Main.FrmImportHPDB_C1.
    ''' </summary>
    Private Sub FrmImportHPDB_C_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Main.ImportHPDBSize_C = Me.Size
        Main.ImportHPDBLocation_C = Me.Location
        Main.ImportHPDB_Splitter = SplitContainer1.SplitterDistance
        Main.FrmImportHPDB_C1 = Nothing
    End Sub

    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

    End Sub

    ''' <summary>
    ''' Fills the grid with what lies one level below the selected node, choosing columns by depth:
    ''' 0 country, 1 state, 2 county, 3 scope placeholder, 4 system, 5 group or site. On Error
    ''' Resume Next skips any statement that fails, so a line with too few fields leaves its row out
    ''' instead of stopping the handler.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error Resume Next
        If e Is Nothing Then Exit Sub
        ' Every node built in this form has a tag, so this only stops on a node that has none.
        If e.Node.Tag Is Nothing Then Exit Sub
        TreeView1.TabStop = True
        ' Rows are cleared before the Format methods clear and rebuild the columns, so no old rows
        ' remain under new headers.
        MyDataGridView_C1.Rows.Clear()
        Select Case e.Node.Level
            Case 0
                ' Country nodes carry only their name as their tag; this comparison is
                ' case-insensitive under Option Compare Text.
                If e.Node.Text = "USA" Then
                    Format1ColumnGrid("State Name")
                ElseIf e.Node.Text = "Canada" Then
                    Format1ColumnGrid("Province Name")
                End If
                For Each Node1 As TreeNode In e.Node.Nodes
                    MyDataGridView_C1.Rows.Add(Node1.Text)
                Next
            Case 1
                Format1ColumnGrid("County Name")
                For Each Node1 As TreeNode In e.Node.Nodes
                    MyDataGridView_C1.Rows.Add(Node1.Text)
                Next
            Case 2
                Format1ColumnGrid("Scope Name")
                For Each Node1 As TreeNode In e.Node.Nodes
                    MyDataGridView_C1.Rows.Add(Node1.Text)
                Next
            Case 3
                Format2ColumnGrid("System Name", "System Type")
                For Each Node1 As TreeNode In e.Node.Nodes
                    ' Level 3 children are systems whose tag is the raw system line; field 6 goes
                    ' through Main.DynDB_C.ConvertSystemType to fill the type column.
                    MyDataGridView_C1.Rows.Add(Node1.Text, Main.DynDB_C.ConvertSystemType(Node1.Tag.ToString.Split(ControlChars.Tab)(6), True))
                Next
            Case 4
                ' Field 6 of the system's own line picks the header: "Conventional" gives
                ' "Department", any other value gives "Department/Site".
                If e.Node.Tag.ToString.Split(ControlChars.Tab)(6) = "Conventional" Then
                    Format2ColumnGrid("Department", "Type")
                Else
                    Format2ColumnGrid("Department/Site", "Type")
                End If
                For Each Node1 As TreeNode In e.Node.Nodes
                    ' Children whose line starts with "Site" are labelled Site; every other child
                    ' shows as Department.
                    If Node1.Tag.ToString.Split(ControlChars.Tab)(0) = "Site" Then
                        MyDataGridView_C1.Rows.Add(Node1.Text, "Site")
                    Else
                        MyDataGridView_C1.Rows.Add(Node1.Text, "Department")
                    End If
                Next
            ' A level-5 tag is the group or site line followed by the lines ReadStateFile appended
            ' to it, joined with CRLF, so it is split into lines and only the record type matching
            ' the node becomes rows.
            Case 5
                Select Case e.Node.Tag.ToString.Split(ControlChars.Tab)(0)
                    Case "C-Group"
                        FormatConvFreqsGrid()
                        Dim Lines() As String
                        Dim Temp() As String
                        Lines = e.Node.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        For Each Line In Lines
                            Temp = Line.Split(ControlChars.Tab)
                            Select Case Temp(0)
                                Case "C-Freq"
                                    ' C-Freq fields used: 3 channel name, 5 frequency via
                                    ' FormatFreq1_C, 6 modulation, 7 tone, 8 service code looked
                                    ' up in ServiceCodes; "AUTO" and "Srch" are reworded for
                                    ' display.
                                    MyDataGridView_C1.Rows.Add(Temp(3), FormatFreq1_C(Temp(5)), Temp(6).Replace("AUTO", "Auto"), Temp(7).Replace("Srch", "Search"), FindValueByKeyInList(ServiceCodes, Temp(8)))
                            End Select
                        Next
                    Case "T-Group"
                        FormatTGIDGrid()
                        ' The parent is the system node, and its field 6 decides the optional
                        ' columns: Audio Type appears only for Motorola, TDMA Slot only for
                        ' DmrOneFrequency.
                        Dim SystemType As String = e.Node.Parent.Tag.ToString.Split(ControlChars.Tab)(6)
                        If SystemType = "Motorola" Then
                            MyDataGridView_C1.Columns("AudioType").Visible = True
                        Else
                            MyDataGridView_C1.Columns("AudioType").Visible = False
                        End If
                        If SystemType = "DmrOneFrequency" Then
                            MyDataGridView_C1.Columns("TDMASlot").Visible = True
                        Else
                            MyDataGridView_C1.Columns("TDMASlot").Visible = False
                        End If
                        Dim Lines() As String
                        Dim Temp() As String
                        Lines = e.Node.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        For Each Line In Lines
                            Temp = Line.Split(ControlChars.Tab)
                            Select Case Temp(0)
                                Case "TGID"
                                    ' Audio type is shown with only its first letter capital, e.g.
                                    ' "DIGITAL" becomes "D" & "igital" = "Digital"; an empty field
                                    ' throws there and that row is skipped. Field 16 fills TDMA
                                    ' Slot and field 7 the service type.
                                    MyDataGridView_C1.Rows.Add(Temp(3), Temp(5), Char.ToUpper(Temp(6)(0)) & Temp(6).ToLower.Substring(1), Temp(16), FindValueByKeyInList(ServiceCodes, Temp(7)))
                            End Select
                        Next
                    Case "Site"
                        FormatTrunkFreqsGrid()
                        Dim SystemType As String = e.Node.Parent.Tag.ToString.Split(ControlChars.Tab)(6)
                        ' Hides or renames the trunk grid's columns by system type. For MotoTrbo
                        ' the Search header becomes "Color Code" and TDMA Slot is hidden while LCN
                        ' stays; types not listed keep all four columns as FormatTrunkFreqsGrid
                        ' built them.
                        Select Case SystemType
                            Case "P25Standard"
                                MyDataGridView_C1.Columns("LCN").Visible = False
                                MyDataGridView_C1.Columns("Search").Visible = False
                                MyDataGridView_C1.Columns("TDMASlot").Visible = False
                            Case "Motorola"
                                MyDataGridView_C1.Columns("LCN").Visible = False
                                MyDataGridView_C1.Columns("Search").Visible = False
                                MyDataGridView_C1.Columns("TDMASlot").Visible = False
                            Case "Edacs"
                                MyDataGridView_C1.Columns("Search").Visible = False
                                MyDataGridView_C1.Columns("TDMASlot").Visible = False
                            Case "Ltr"
                                MyDataGridView_C1.Columns("Search").Visible = False
                                MyDataGridView_C1.Columns("TDMASlot").Visible = False
                            Case "MotoTrbo"
                                MyDataGridView_C1.Columns("Search").HeaderText = "Color Code"
                                MyDataGridView_C1.Columns("TDMASlot").Visible = False
                            Case "DmrOneFrequency"
                                MyDataGridView_C1.Columns("LCN").Visible = False
                                MyDataGridView_C1.Columns("Search").HeaderText = "Color Code"
                            Case "Nxdn"
                                MyDataGridView_C1.Columns("Search").HeaderText = "RAN / Area"
                                MyDataGridView_C1.Columns("TDMASlot").Visible = False
                            Case "NxdnOneFrequency"
                                MyDataGridView_C1.Columns("LCN").Visible = False
                                MyDataGridView_C1.Columns("Search").HeaderText = "RAN / Area"
                                MyDataGridView_C1.Columns("TDMASlot").Visible = False
                        End Select
                        Dim Lines() As String
                        Dim Temp() As String
                        Lines = e.Node.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        For Each Line In Lines
                            Temp = Line.Split(ControlChars.Tab)
                            Select Case Temp(0)
                                Case "T-Freq"
                                    ' T-Freq fields used: 5 frequency, 6 LCN, 7 search value,
                                    ' where e.g. "RAN=1" is shown as "RAN 1" and "Area=2" as "Area
                                    ' 2".
                                    MyDataGridView_C1.Rows.Add(FormatFreq1_C(Temp(5)), Temp(6), Temp(7).Replace("Srch", "Search").Replace("RAN=", "RAN ").Replace("Area=", "Area "))
                            End Select
                        Next
                End Select
        End Select

        ' Leaves no row highlighted, so the grid does not suggest a choice until the user clicks
        ' one.
        MyDataGridView_C1.ClearSelection()

    End Sub
    ''' <summary>
    ''' Expanding any node may bring scope placeholders into view, so each expand checks for
    ''' counties to load.
    ''' </summary>
    Private Sub TreeView1_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterExpand
        GetVisibleNodes()
    End Sub


    ''' <summary>
    ''' Runs the first time the container becomes visible while the form is shown: captures the
    ''' designer colors before any dark-mode change, applies the current mode and subscribes to
    ''' later mode changes. Design mode is skipped so the designer never subscribes to Main's event.
    ''' </summary>
    Private Sub SplitContainer1_VisibleChanged() Handles SplitContainer1.VisibleChanged
        If Common_PS_RF.IsDesignMode() Then Exit Sub
        If Not _FlagSplitContainer Then
            If Me.Visible Then
                _OriginalBackColorSplitContainer = SplitContainer1.BackColor
                _OriginalForeColorSplitContainer = SplitContainer1.ForeColor
                _OriginalPanel1BackColorSplitContainer = SplitContainer1.Panel1.BackColor
                _OriginalPanel1ForeColorSplitContainer = SplitContainer1.Panel1.ForeColor
                _OriginalPanel2BackColorSplitContainer = SplitContainer1.Panel2.BackColor
                _OriginalPanel2ForeColorSplitContainer = SplitContainer1.Panel2.ForeColor
                DmMain_DarkModeChangeEvent1()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent1
                _FlagSplitContainer = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Light mode restores the colors captured in SplitContainer1_VisibleChanged; dark mode applies
    ''' DMColors and, when DarkMode.DMFont is set, swaps the font family while keeping each
    ''' control's font size.
    ''' </summary>
    Private Sub DmMain_DarkModeChangeEvent1()
        If Not Main.IsDarkMode Then
            SplitContainer1.BackColor = _OriginalBackColorSplitContainer
            SplitContainer1.ForeColor = _OriginalForeColorSplitContainer
            SplitContainer1.Panel1.BackColor = _OriginalPanel1BackColorSplitContainer
            SplitContainer1.Panel1.ForeColor = _OriginalPanel1ForeColorSplitContainer
            SplitContainer1.Panel2.BackColor = _OriginalPanel2BackColorSplitContainer
            SplitContainer1.Panel2.ForeColor = _OriginalPanel2ForeColorSplitContainer
        Else
            SplitContainer1.BackColor = DMColors.ControlLight
            SplitContainer1.ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                SplitContainer1.Font = New Font(DarkMode.DMFont, SplitContainer1.Font.Size)
            End If
            SplitContainer1.Panel1.BackColor = DMColors.Background
            SplitContainer1.Panel1.ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                SplitContainer1.Panel1.Font = New Font(DarkMode.DMFont, SplitContainer1.Panel1.Font.Size)
            End If
            SplitContainer1.Panel2.BackColor = DMColors.Background
            SplitContainer1.Panel2.ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                SplitContainer1.Panel2.Font = New Font(DarkMode.DMFont, SplitContainer1.Panel2.Font.Size)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the USA and Canada roots and all states and counties from hpdb.cfg. No systems are
    ''' loaded here; each county gets three empty scope placeholders, registered in NodesList for
    ''' GetVisibleNodes to fill later.
    ''' </summary>
    Private Sub InitializeHPDB()
        On Error Resume Next
        Dim Lines() As String = Nothing

        Dim Node1 As TreeNode
        Dim Node2 As TreeNode
        Dim Node3 As TreeNode

        Node1 = New TreeNode("USA")
        Node1.Tag = "USA"
        Node1.Name = Node1.Text
        Node2 = New TreeNode("Canada")
        Node2.Tag = "Canada"
        Node2.Name = Node2.Text
        TreeView1.Nodes.Add(Node1)
        TreeView1.Nodes.Add(Node2)

        NodesList = New List(Of TreeNode)
        NodesProcessed = New List(Of TreeNode)

        ' Lines stays Nothing when the file is missing, which routes to the error branch below.
        Dim FilePath As String = _HPDBLocation & "\hpdb.cfg"
        If File.Exists(FilePath) Then
            Lines = File.ReadAllLines(FilePath)
        End If

        If Lines IsNot Nothing Then
            Dim Temp() As String
            For Each Line As String In Lines
                Temp = Line.Split(ControlChars.Tab)
                ' Only StateInfo and CountyInfo lines are used; every other record type in
                ' hpdb.cfg is ignored.
                Select Case Temp(0)
                    Case "StateInfo"
                        ' Field 2 picks the country: CountryId=1 goes under USA, CountryId=2 under
                        ' Canada, and any other value is dropped. The whole line is kept as the
                        ' tag so FindNode can match its field 1.
                        Select Case Temp(2)
                            Case "CountryId=1"
                                Node3 = New TreeNode(Temp(3))
                                Node3.Tag = Line
                                Node3.Name = Node3.Text
                                Node1.Nodes.Add(Node3)
                            Case "CountryId=2"
                                Node3 = New TreeNode(Temp(3))
                                Node3.Tag = Line
                                Node3.Name = Node3.Text
                                Node2.Nodes.Add(Node3)
                        End Select
                    ' A county is placed only under a state already added, so each state's
                    ' StateInfo line must come before its CountyInfo lines in the file; otherwise
                    ' FindNode returns Nothing and the county is skipped.
                    Case "CountyInfo"
                        Dim ProcessNode As TreeNode
                        Dim CountyInfo() As String
                        CountyInfo = Line.Split(ControlChars.Tab)
                        Dim StateId As String = CountyInfo(2).Replace("StateId=", String.Empty)
                        Dim CountyId As String = CountyInfo(1).Replace("CountyId=", String.Empty)
                        ' StateId below 101 searches the USA states and anything else Canada:
                        ' StateId=45 looks under USA, StateId=102 under Canada. A non-numeric id
                        ' drops the county.
                        If Common_PS_RF.IsNumericStr(StateId) Then
                            ProcessNode = Nothing
                            If CInt(StateId) < 101 Then
                                ' Temp(2) is the full "StateId=..." text, compared with field 1 of
                                ' each state's line.
                                ProcessNode = FindNode(Node1.Nodes, Temp(2))
                            Else
                                ProcessNode = FindNode(Node2.Nodes, Temp(2))
                            End If
                            If ProcessNode IsNot Nothing Then
                                Dim Node4 As TreeNode
                                Dim Node5 As TreeNode
                                Dim Node6 As TreeNode
                                Dim Node7 As TreeNode
                                Node4 = New TreeNode(CountyInfo(3))
                                Node4.Tag = Line
                                Node4.Name = Node4.Text

                                ' Children are added in this order because ReadStateFile addresses
                                ' them by index: Nodes(0) Nationwide, Nodes(1) Statewide, Nodes(2)
                                ' County Systems. Each tag is the scope name, a tab, then the
                                ' county line.
                                Node5 = New TreeNode("Nationwide")
                                Node5.Tag = "Nationwide" & ControlChars.Tab & Line
                                Node5.Name = Node5.Text
                                NodesList.Add(Node5)

                                Node6 = New TreeNode("Statewide")
                                Node6.Tag = "Statewide" & ControlChars.Tab & Line
                                Node6.Name = Node6.Text
                                NodesList.Add(Node6)

                                Node7 = New TreeNode("County Systems")
                                Node7.Tag = "County Systems" & ControlChars.Tab & Line
                                Node7.Name = Node7.Text
                                NodesList.Add(Node7)

                                Node4.Nodes.Add(Node5)
                                Node4.Nodes.Add(Node6)
                                Node4.Nodes.Add(Node7)
                                ProcessNode.Nodes.Add(Node4)
                            End If
                        End If
                End Select
            Next
            ' TreeView1_AfterSelect turns TabStop back on once a node is selected.
            TreeView1.TabStop = False
        Else
            ' With no hpdb.cfg the user is shown the path, and the instance held in
            ' Main.FrmImportHPDB_C1 is closed and released.
            Common_PS_RF.Message(Me, "Unable To Find The File" & vbCr & vbCr & FilePath, False)
            Main.FrmImportHPDB_C1.Close()
            Main.FrmImportHPDB_C1 = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Loads systems for counties whose placeholders are now on screen. All three placeholders
    ''' share one county parent, so the NodesProcessed check also stops the second and third from
    ''' reloading it in the same pass. The state file name comes from field 1 of the state line:
    ''' "StateId=6" becomes "6", padded to "s_000006.hpd".
    ''' </summary>
    Private Sub GetVisibleNodes()
        For Each TreeNodeInfo In NodesList
            If TreeNodeInfo.IsVisible Then
                If Not NodesProcessed.Contains(TreeNodeInfo.Parent) Then
                    ' s_000000.hpd is read into every county before the county's own state file;
                    ' both go through the same placement rules.
                    ReadStateFile("s_000000.hpd", TreeNodeInfo.Parent)
                    ReadStateFile("s_" & Split(TreeNodeInfo.Parent.Parent.Tag.ToString, vbTab)(1).Replace("StateId=", String.Empty).PadLeft(6, "0"c) & ".hpd", TreeNodeInfo.Parent)
                    NodesProcessed.Add(TreeNodeInfo.Parent)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Parses one .hpd file into the scope placeholders of the given county node. Lines are
    ''' gathered into one block per system, starting at each Conventional or Trunk header; when the
    ''' next header arrives, the finished block is placed under Nationwide, Statewide or County
    ''' Systems according to its AreaState and AreaCounty lines. A missing file only produces a
    ''' message.
    ''' </summary>
    Private Sub ReadStateFile(ByVal FileName As String, ByVal Node As TreeNode)
        On Error Resume Next
        ' The wait cursor is set on this form and Main.DynDB_C, and DoEvents lets it show before
        ' the blocking read; On Error Resume Next lets the code reach the cursor reset at the end
        ' even if a step fails.
        Me.Cursor = Cursors.WaitCursor
        Main.DynDB_C.Cursor = Cursors.WaitCursor
        Application.DoEvents()


        Dim FilePath As String = _HPDBLocation & "\" & FileName
        ' The county's tag is its CountyInfo line: field 1 holds "CountyId=..." and field 2
        ' "StateId=...", compared with the AreaCounty and AreaState values below.
        Dim ScopeInfo As String() = Node.Tag.ToString.Split(ControlChars.Tab)


        If File.Exists(FilePath) Then
            Test.d("ReadStateFile=" & FilePath)
            Dim Lines As String() = File.ReadAllLines(FilePath).Concat({"Dummy"}).ToArray
            Dim SystemName As String = String.Empty
            Dim SystemInfo As String = String.Empty
            Dim LineCollect As New List(Of String)
            Dim AreaState As New List(Of String)
            Dim AreaCounty As New List(Of String)
            Dim Data As New List(Of String)

            For LineNum = 0 To Lines.Length - 1
                Dim Line As String() = Lines(LineNum).Split(ControlChars.Tab)

                ' The "Dummy" line after the file's last line forces one more flush, so the final
                ' system block is placed. Each system is otherwise flushed only when the next
                ' header arrives.

                Select Case Line(0)
                    Case "Conventional", "Trunk", "Dummy"
                        ' Flushes the block gathered so far. The flush at the file's first header
                        ' handles only the lines before it, and SystemName and SystemInfo keep
                        ' their previous values when a block has no header line.
                        AreaState.Clear()
                        AreaCounty.Clear()
                        Data.Clear()
                        For Each Line1 As String In LineCollect
                            Dim Temp As String() = Line1.Split(ControlChars.Tab)
                            Select Case Temp(0)
                                Case "Conventional", "Trunk"
                                    SystemName = Temp(3)
                                    SystemInfo = Line1
                                Case "AreaState"
                                    AreaState.Add(Temp(2))
                                Case "AreaCounty"
                                    AreaCounty.Add(Temp(2))
                                ' Group, site, frequency, TGID and map lines are kept in file
                                ' order, because which group a frequency belongs to depends on
                                ' that order.
                                Case "C-Group", "Site", "T-Group", "Rectangle", "C-Freq", "BandPlan_Mot", "BandPlan_P25", "FleetMap", "T-Freq", "TGID"
                                    Data.Add(Line1)
                                Case Else
                            End Select
                        Next
                        'Statewide and county info in here
                        For Each St In AreaState
                            ' Every AreaState and AreaCounty pair is tested, so one system can be
                            ' placed more than once. Example: AreaState {StateId=0, StateId=6}
                            ' with AreaCounty {CountyId=0}, loaded into a county whose StateId is
                            ' 6, adds the system under Nationwide from the first pair and under
                            ' Statewide from the second.
                            For Each Ct In AreaCounty
                                Dim ProcessNode As TreeNode = Nothing
                                If St = "StateId=0" AndAlso Ct = "CountyId=0" Then
                                    ProcessNode = New TreeNode(SystemName)
                                    ProcessNode.Tag = SystemInfo
                                    ProcessNode.Name = ProcessNode.Text
                                    Node.Nodes(0).Nodes.Add(ProcessNode)
                                ElseIf St <> "StateId=0" AndAlso St = ScopeInfo(2) AndAlso Ct = "CountyId=0" Then
                                    ProcessNode = New TreeNode(SystemName)
                                    ProcessNode.Tag = SystemInfo
                                    ProcessNode.Name = ProcessNode.Text
                                    Node.Nodes(1).Nodes.Add(ProcessNode)
                                ElseIf St <> "StateId=0" AndAlso St = ScopeInfo(2) AndAlso Ct <> "CountyId=0" AndAlso Ct = ScopeInfo(1) Then
                                    ProcessNode = New TreeNode(SystemName)
                                    ProcessNode.Tag = SystemInfo
                                    ProcessNode.Name = ProcessNode.Text
                                    Node.Nodes(2).Nodes.Add(ProcessNode)
                                End If

                                ' Group nodes are rebuilt for each placement because a TreeNode
                                ' can belong to only one parent at a time.
                                If ProcessNode IsNot Nothing Then
                                    Dim Site As TreeNode = Nothing
                                    Dim SiteNodes As New List(Of TreeNode)
                                    For Each D1 In Data
                                        Dim Temp As String() = D1.Split(ControlChars.Tab)
                                        Select Case Temp(0)
                                            Case "C-Group", "T-Group", "Site"
                                                ' Each C-Group, T-Group or Site line opens a new
                                                ' child; the frequency, TGID, Rectangle and
                                                ' band-plan lines after it are appended to that
                                                ' child's tag with CRLF, which is why AfterSelect
                                                ' and EnumerateTreeViewImportAdd split tags on CRLF.
                                                ' Such lines before any group are dropped.
                                                Site = New TreeNode(Temp(3))
                                                Site.Tag = D1
                                                Site.Name = Site.Text
                                                SiteNodes.Add(Site)
                                            Case "C-Freq", "T-Freq", "TGID", "Rectangle", "BandPlan_Mot", "BandPlan_P25"
                                                If Site IsNot Nothing Then Site.Tag = Site.Tag.ToString & vbCrLf & D1
                                            Case "FleetMap"
                                                ' FleetMap lines belong to the system, so they
                                                ' extend the system node's tag instead.
                                                ProcessNode.Tag = ProcessNode.Tag.ToString & vbCrLf & D1
                                            Case Else
                                        End Select
                                    Next
                                    ' Children are ordered by the TreeNode_DeptTop comparer before
                                    ' being attached.
                                    SiteNodes.Sort(New TreeNode_DeptTop)
                                    For Each Site1 In SiteNodes
                                        ProcessNode.Nodes.Add(Site1)
                                    Next
                                End If
                            Next
                        Next


                        LineCollect.Clear()
                End Select
                ' The current line is added after the clear, so a header becomes the first line of
                ' the next block.
                LineCollect.Add(Lines(LineNum))
            Next
        Else
            Common_PS_RF.Message(Me, "Unable To Find The File" & vbCr & vbCr & FilePath, False)
        End If


        Me.Cursor = Cursors.Arrow
        Main.DynDB_C.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Returns the first direct child whose tag field 1 equals Find, compared case-insensitively,
    ''' or Nothing if none does. InitializeHPDB uses it with "StateId=..." text to find a county's
    ''' state.
    ''' </summary>
    Private Function FindNode(TreeNode As TreeNodeCollection, Find As String) As TreeNode
        Dim Temp() As String = Nothing
        For Each Node1 As TreeNode In TreeNode
            Temp = Node1.Tag.ToString.Split(ControlChars.Tab)
            If Temp(1) = Find Then Return Node1
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Each Format method clears all columns first, which also undoes any column hidden or renamed
    ''' for the previous selection. Column names matter because AfterSelect looks columns up by
    ''' Name.
    ''' </summary>
    Private Sub Format1ColumnGrid(HeaderText As String)
        Dim Column1 As New DataGridViewTextBoxColumn
        MyDataGridView_C1.Columns.Clear()
        MyDataGridView_C1.AutoGenerateColumns = False
        MyDataGridView_C1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        MyDataGridView_C1.RowHeadersVisible = False
        MyDataGridView_C1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        MyDataGridView_C1.ReadOnly = True
        With Column1
            .Name = "Name"
            .HeaderText = HeaderText
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
        End With
        MyDataGridView_C1.Columns.Add(Column1)
    End Sub

    ''' <summary>
    ''' The first column fills the remaining width; the second keeps a fixed 150 pixels.
    ''' </summary>
    Private Sub Format2ColumnGrid(HeaderText1 As String, HeaderText2 As String)
        Dim Column1 As New DataGridViewTextBoxColumn
        Dim Column2 As New DataGridViewTextBoxColumn
        MyDataGridView_C1.Columns.Clear()
        MyDataGridView_C1.AutoGenerateColumns = False
        MyDataGridView_C1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        MyDataGridView_C1.RowHeadersVisible = False
        MyDataGridView_C1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        MyDataGridView_C1.ReadOnly = True
        With Column1
            .Name = "Name1"
            .HeaderText = HeaderText1
            .Width = 300
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .ReadOnly = True
        End With
        With Column2
            .Name = "Name2"
            .HeaderText = HeaderText2
            .Width = 150
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
        End With
        MyDataGridView_C1.Columns.Add(Column1)
        MyDataGridView_C1.Columns.Add(Column2)
    End Sub

    ''' <summary>
    ''' Column order matches the five values AfterSelect adds for each C-Freq line.
    ''' </summary>
    Private Sub FormatConvFreqsGrid()
        Dim Column1 As New DataGridViewTextBoxColumn
        Dim Column2 As New DataGridViewTextBoxColumn
        Dim Column3 As New DataGridViewTextBoxColumn
        Dim Column4 As New DataGridViewTextBoxColumn
        Dim Column5 As New DataGridViewTextBoxColumn
        MyDataGridView_C1.Columns.Clear()
        MyDataGridView_C1.AutoGenerateColumns = False
        MyDataGridView_C1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        MyDataGridView_C1.RowHeadersVisible = False
        MyDataGridView_C1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        MyDataGridView_C1.ReadOnly = True
        With Column1
            .Name = "ChannelName"
            .HeaderText = "Channel Name"
            .Width = 200
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        With Column2
            .Name = "Frequency"
            .HeaderText = "Frequency"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 100
        End With
        With Column3
            .Name = "Modulation"
            .HeaderText = "Mod."
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 50
        End With
        With Column4
            .Name = "Tone"
            .HeaderText = "Tone"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 100
        End With
        With Column5
            .Name = "ServiceType"
            .HeaderText = "Service Type"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 130
        End With
        MyDataGridView_C1.Columns.Add(Column1)
        MyDataGridView_C1.Columns.Add(Column2)
        MyDataGridView_C1.Columns.Add(Column3)
        MyDataGridView_C1.Columns.Add(Column4)
        MyDataGridView_C1.Columns.Add(Column5)
    End Sub

    ''' <summary>
    ''' AudioType and TDMASlot are the names AfterSelect uses to show or hide those columns for each
    ''' system type.
    ''' </summary>
    Private Sub FormatTGIDGrid()
        Dim Column1 As New DataGridViewTextBoxColumn
        Dim Column2 As New DataGridViewTextBoxColumn
        Dim Column3 As New DataGridViewTextBoxColumn
        Dim Column4 As New DataGridViewTextBoxColumn
        Dim Column5 As New DataGridViewTextBoxColumn
        MyDataGridView_C1.Columns.Clear()
        MyDataGridView_C1.AutoGenerateColumns = False
        MyDataGridView_C1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        MyDataGridView_C1.RowHeadersVisible = False
        MyDataGridView_C1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        MyDataGridView_C1.ReadOnly = True
        With Column1
            .Name = "ChannelName"
            .HeaderText = "Channel Name"
            .Width = 200
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        With Column2
            .Name = "TGID"
            .HeaderText = "TGID"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 80
        End With
        With Column3
            .Name = "AudioType"
            .HeaderText = "Audio Type"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 90
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        End With
        With Column4
            .Name = "TDMASlot"
            .HeaderText = "TDMA Slot"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 80
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        End With
        With Column5
            .Name = "ServiceType"
            .HeaderText = "Service Type"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 130
        End With
        MyDataGridView_C1.Columns.Add(Column1)
        MyDataGridView_C1.Columns.Add(Column2)
        MyDataGridView_C1.Columns.Add(Column3)
        MyDataGridView_C1.Columns.Add(Column4)
        MyDataGridView_C1.Columns.Add(Column5)
    End Sub

    ''' <summary>
    ''' LCN, Search and TDMASlot are looked up by these names in AfterSelect's Site case, which
    ''' hides them or renames the Search header.
    ''' </summary>
    Private Sub FormatTrunkFreqsGrid()
        Dim Column1 As New DataGridViewTextBoxColumn
        Dim Column2 As New DataGridViewTextBoxColumn
        Dim Column3 As New DataGridViewTextBoxColumn
        Dim Column4 As New DataGridViewTextBoxColumn
        MyDataGridView_C1.Columns.Clear()
        MyDataGridView_C1.AutoGenerateColumns = False
        MyDataGridView_C1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        MyDataGridView_C1.RowHeadersVisible = False
        MyDataGridView_C1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        MyDataGridView_C1.ReadOnly = True
        With Column1
            .Name = "Frequency"
            .HeaderText = "Frequency"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 100
        End With
        With Column2
            .Name = "LCN"
            .HeaderText = "LCN"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 70
        End With
        With Column3
            .Name = "Search"
            .HeaderText = "Search"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 100
        End With
        With Column4
            .Name = "TDMASlot"
            .HeaderText = "TDMA Slot"
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .ReadOnly = True
            .Width = 80
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        End With
        MyDataGridView_C1.Columns.Add(Column1)
        MyDataGridView_C1.Columns.Add(Column2)
        MyDataGridView_C1.Columns.Add(Column3)
        MyDataGridView_C1.Columns.Add(Column4)
    End Sub

    ''' <summary>
    ''' Reads one file from the database folder and adds each distinct field 6 of its TGID lines to
    ''' list1; values already in the list are not added again. A missing file leaves list1
    ''' unchanged.
    ''' </summary>
    Private Sub TestFile1(ByVal FileName As String, list1 As List(Of String))
        Dim FilePath As String = _HPDBLocation & "\" & FileName

        If File.Exists(FilePath) Then
            Test.d("TestFile1=" & FilePath)
            Dim Lines As String() = File.ReadAllLines(FilePath)

            For Each Line As String In Lines
                Dim Temp As String() = Line.Split(ControlChars.Tab)
                Select Case Temp(0)
                    Case "Trunk"

                    Case "TGID"
                        If Not list1.Contains(Temp(6)) Then
                            list1.Add(Temp(6))
                        End If

                    Case Else
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' On right-click, enables Append Favorites only for a system (level 4) or a level-5 group
    ''' other than a Site, then shows the context menu at the cursor position.
    ''' </summary>
    Private Sub TreeView1_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseUp
        If TreeView1.Nodes.Count = 0 Then Exit Sub
        If TreeView1.SelectedNode Is Nothing Then Exit Sub ' child nodes been disappearing
        If e.Button = MouseButtons.Right Then
            Select Case TreeView1.SelectedNode.Level
                Case 4
                    AppendFavoritesToolStripMenuItem.Enabled = True
                Case 5
                    If TreeView1.SelectedNode.Tag.ToString.Split(ControlChars.Tab)(0) = "Site" Then
                        AppendFavoritesToolStripMenuItem.Enabled = False
                    Else
                        AppendFavoritesToolStripMenuItem.Enabled = True
                    End If
                Case Else
                    AppendFavoritesToolStripMenuItem.Enabled = False
            End Select
            ContextMenuStrip1.Show(CType(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub CollapseNodesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollapseNodesToolStripMenuItem.Click
        TreeView1.SelectedNode = Nothing
        TreeView1.CollapseAll()
    End Sub

    Private Sub CollapseChildNodesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollapseChildNodesToolStripMenuItem.Click
        If TreeView1.SelectedNode IsNot Nothing Then TreeView1.SelectedNode.Collapse()
    End Sub

    ''' <summary>
    ''' Asks FrmSelectFavoriteList_C for a target list, then sends the selected system or group to
    ''' Main.DynDB_C.Import. When the dialog's CheckBox1 is checked, the list name and hidden data
    ''' stay empty. Any exception is swallowed, and Finally restores both cursors on every path,
    ''' including the early Exit Sub ones.
    ''' </summary>
    Private Sub AppendFavoritesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AppendFavoritesToolStripMenuItem.Click
        Dim ListName As String = String.Empty
        Dim ListHiddenData As String = String.Empty
        Dim NodeList As List(Of String)
        Try
            Dim FrmSelectFavoriteList_C1 As New FrmSelectFavoriteList_C
            Dim Result As DialogResult = FrmSelectFavoriteList_C1.ShowDialog(Me)
            If Result = Windows.Forms.DialogResult.Cancel Then
                FrmSelectFavoriteList_C1.Close()
                Exit Sub
            End If
            If FrmSelectFavoriteList_C1.CheckBox1.Checked = False Then
                If FrmSelectFavoriteList_C1.ListBox1.SelectedItem Is Nothing = False Then
                    ListName = FrmSelectFavoriteList_C1.ListBox1.SelectedItem.ToString

                    Dim MyListBoxItem As MyList
                    ' MyList.Data replaces the ToString value read above; HiddenData is passed to
                    ' Import alongside it.
                    MyListBoxItem = CType(FrmSelectFavoriteList_C1.ListBox1.SelectedItem, MyList) 'stores the selected item into an object
                    ListName = MyListBoxItem.Data
                    ListHiddenData = MyListBoxItem.HiddenData

                    If ListName.Trim = String.Empty Then
                        Common_PS_RF.Message(Me, "Select Favorite List", False)
                        Exit Sub
                    End If
                End If
            End If
            FrmSelectFavoriteList_C1.Close()

            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            NodeList = New List(Of String)
            ' Lines are gathered from the tree first and blank fields filled with defaults second,
            ' both before Import receives them.
            EnumerateTreeViewImportAdd(TreeView1.SelectedNode, NodeList)
            ImportUseDefaults(NodeList)
            Main.DynDB_C.Import(2, Nothing, NodeList, ListName, ListHiddenData, 1)

            Me.Focus()
        Catch ex As Exception
        Finally
            Main.fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Collects the raw lines to import. Level 4 adds the system tag and every line of every child;
    ''' level 5 adds the parent system tag and the group's lines, and for a Trunk system also every
    ''' Site under it, so a T-Group import carries its sites. The system tag is added whole, so
    ''' FleetMap lines appended to it travel in the same entry. Other levels add nothing.
    ''' </summary>
    Private Sub EnumerateTreeViewImportAdd(SelectedNode As TreeNode, Nodes As List(Of String))
        Select Case SelectedNode.Level
            Case 4
                Nodes.Add(SelectedNode.Tag.ToString)
                For Each TreeNodeInfo As TreeNode In SelectedNode.Nodes ' adds C-Groups or T-Groups to the list of nodes to import
                    For Each Line1 As String In TreeNodeInfo.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        Nodes.Add(Line1)
                    Next
                Next
            Case 5
                Nodes.Add(SelectedNode.Parent.Tag.ToString)
                Select Case SelectedNode.Parent.Tag.ToString.Split(ControlChars.Tab)(0)
                    Case "Conventional"
                        For Each Line1 As String In SelectedNode.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                            Nodes.Add(Line1)
                        Next
                    Case "Trunk"
                        For Each Line1 As String In SelectedNode.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                            Nodes.Add(Line1)
                        Next
                        For Each SiteNode As TreeNode In SelectedNode.Parent.Nodes
                            If SiteNode.Tag.ToString.Split(ControlChars.Tab)(0) = "Site" Then
                                For Each Line1 As String In SiteNode.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                                    Nodes.Add(Line1)
                                Next
                            End If
                        Next
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Rewrites each line in place: for known record types, any field that is blank after trimming
    ''' takes the value at the same index in the matching default string from Main.DynDB_C, if that
    ''' value is not blank. Example: a C-Freq line with an empty field 6, whose default has a
    ''' non-blank field 6, gets that value; a field already holding text is never overwritten. Lines
    ''' of other types are rejoined unchanged.
    ''' </summary>
    Private Sub ImportUseDefaults(InNodeList As List(Of String))
        For N = 0 To InNodeList.Count - 1
            Dim TempIn() As String = InNodeList(N).Split(ControlChars.Tab)
            Select Case TempIn(0)
                Case "Conventional"
                    ' Defaults are split on both tab and CRLF, so indexes run on across the lines
                    ' of a multi-line default string.
                    Dim TempDef() As String = Main.DynDB_C.GetSystemConvDefaults_C.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)
                    For Item = 0 To TempIn.Length - 1
                        If TempIn(Item).Trim = String.Empty AndAlso TempDef(Item).Trim <> String.Empty Then
                            TempIn(Item) = TempDef(Item)
                        End If
                    Next
                Case "Trunk"
                    Dim TempDef() As String = Main.DynDB_C.GetSystemTrunkDefaults_C.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)
                    For Item = 0 To TempIn.Length - 1
                        If TempIn(Item).Trim = String.Empty AndAlso TempDef(Item).Trim <> String.Empty Then
                            TempIn(Item) = TempDef(Item)
                        End If
                    Next
                Case "C-Group"
                    Dim TempDef() As String = Main.DynDB_C.GetCGroupDefaults_C.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)
                    For Item = 0 To TempIn.Length - 1
                        If TempIn(Item).Trim = String.Empty AndAlso TempDef(Item).Trim <> String.Empty Then
                            TempIn(Item) = TempDef(Item)
                        End If
                    Next
                Case "Site"
                    Dim TempDef() As String = Main.DynDB_C.GetSiteDefaults_C.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)
                    For Item = 0 To TempIn.Length - 1
                        If TempIn(Item).Trim = String.Empty AndAlso TempDef(Item).Trim <> String.Empty Then
                            TempIn(Item) = TempDef(Item)
                        End If
                    Next
                Case "T-Group"
                    Dim TempDef() As String = Main.DynDB_C.GetTGroupDefaults_C.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)
                    For Item = 0 To TempIn.Length - 1
                        If TempIn(Item).Trim = String.Empty AndAlso TempDef(Item).Trim <> String.Empty Then
                            TempIn(Item) = TempDef(Item)
                        End If
                    Next
                Case "C-Freq"
                    Dim TempDef() As String = Main.DynDB_C.GetCFreqDefaults_C.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)
                    For Item = 0 To TempIn.Length - 1
                        If TempIn(Item).Trim = String.Empty AndAlso TempDef(Item).Trim <> String.Empty Then
                            TempIn(Item) = TempDef(Item)
                        End If
                    Next
                Case "T-Freq"
                    Dim TempDef() As String = Main.DynDB_C.GetTFreqDefaults_C.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)
                    For Item = 0 To TempIn.Length - 1
                        If TempIn(Item).Trim = String.Empty AndAlso TempDef(Item).Trim <> String.Empty Then
                            TempIn(Item) = TempDef(Item)
                        End If
                    Next
                Case "TGID"
                    Dim TempDef() As String = Main.DynDB_C.GetTGIDDefaults_C.Split(New String() {vbTab, vbCrLf}, StringSplitOptions.None)
                    For Item = 0 To TempIn.Length - 1
                        If TempIn(Item).Trim = String.Empty AndAlso TempDef(Item).Trim <> String.Empty Then
                            TempIn(Item) = TempDef(Item)
                        End If
                    Next
            End Select
            ' Rejoining with tabs writes the result back into the caller's list.
            InNodeList(N) = String.Join(vbTab, TempIn)
        Next
    End Sub

    ''' <summary>
    ''' Drills down: finds a direct child of the selected node whose Name equals the first cell of
    ''' the clicked row and selects it, which fires AfterSelect for that child. This works because
    ''' every node's Name is set to its Text. Errors, such as a double-click on the header with row
    ''' index -1, are ignored.
    ''' </summary>
    Private Sub MyDataGridView_C1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles MyDataGridView_C1.CellMouseDoubleClick
        Try
            Dim Temp() As TreeNode = TreeView1.SelectedNode.Nodes.Find(MyDataGridView_C1(0, e.RowIndex).Value.ToString, False)
            If Temp.Length > 0 Then
                TreeView1.SelectedNode = Temp(0)
                TreeView1.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
