Option Compare Text

Imports System.IO
Imports System.Text

''' <summary>
''' Database editor of the DMA scanners (class 2), shown on the main window's TabPage11. The
''' database is a tree: systems (SIN records, a trunked system with its TRN record on a second
''' line), their groups (GIN) and sites (SIF), and the channels (CIN), talk groups (TIN) and site
''' frequencies (TFQ) below them. Each node's Tag is its record as the scanner sends it, with the
''' memory index after the command name; lines that follow a record and start with another name
''' belong to that record. The file keeps the records one line after another in tree order.
''' Selecting a system, group or site shows its settings in the panel; selecting a group or site
''' lists its channels in DataGridView101.
''' </summary>
Public Class DynamicDatabase_B

    ''' <summary>
    ''' Set while the coordinate boxes update each other (MyTextBox), so they do not loop.
    ''' </summary>
    Public LocationRecursion As Boolean

    Private frmDLUL As frmDLUL_B
    Private _Loading As Boolean
    ''' <summary>
    ''' The system, group or site whose settings the panel shows.
    ''' </summary>
    Private _SettingsNode As TreeNode
    Private _GridNode As TreeNode
    Private _ScannerSystems As New Dictionary(Of String, String)
    Private _Errors As New StringBuilder

    ''' <summary>
    ''' The scanner's settings as it answers them (Get Settings, Send Settings) and its system quick
    ''' key status (QSL), kept in the database file.
    ''' </summary>
    Private _Settings As New List(Of String)
    Private Shared ReadOnly SettingCommands() As String = {"BLT", "BSV", "KBP", "OMS", "PRI", "AGV", "SCN"}

#Region "Record layout"

    ''' <summary>
    ''' The record field each settings control edits, per record name. A control with no field in
    ''' the selected record is hidden.
    ''' </summary>
    Private Shared ReadOnly Fields As New Dictionary(Of String, Dictionary(Of String, Integer))

    ''' <summary>
    ''' Shown label and stored code of the controls whose record value differs from what they show.
    ''' </summary>
    Private Shared ReadOnly Codes As New Dictionary(Of String, String(,))

    ''' <summary>
    ''' The grid columns and their field in the CIN, TIN and TFQ records.
    ''' </summary>
    Private Shared ReadOnly GridFields As New Dictionary(Of String, Dictionary(Of String, Integer))

    Private Shared Sub Field(Control As String, ParamArray RecordIndex() As Object)
        Dim d As New Dictionary(Of String, Integer)
        For i As Integer = 0 To RecordIndex.Length - 1 Step 2
            d(CStr(RecordIndex(i))) = CInt(RecordIndex(i + 1))
        Next
        Fields(Control) = d
    End Sub

    Shared Sub New()
        Field("TextBox101", "SIN", 3, "GIN", 3, "SIF", 3)
        Field("ComboBox102_A", "SIN", 4, "SIF", 4)
        Field("ComboBox102_B", "GIN", 4)
        Field("ComboBox103", "SIN", 18, "SIF", 18)
        Field("CheckBox104", "SIN", 6, "GIN", 5, "SIF", 6)
        Field("ComboBox105", "SIN", 5, "SIF", 5)
        Field("ComboBox106", "SIN", 7)
        Field("CheckBox107", "SIN", 8)
        Field("ComboBox108", "SIN", 19)
        Field("ComboBox109", "SIN", 11, "SIF", 10)
        Field("ComboBox110", "SIN", 12, "SIF", 11)
        Field("CheckBox111", "SIN", 23, "SIF", 22)
        Field("TextBox112", "SIN", 20, "SIF", 19)
        Field("TextBox113", "SIN", 21, "SIF", 20)
        Field("ComboBox114", "SIN", 22, "SIF", 21)
        Field("ComboBox115", "SIN", 26)
        Field("CheckBox116", "SIN", 27)
        Field("ComboBox117", "SIN", 28)
        Field("ComboBox118", "SIN", 30)
        Field("ComboBox119", "SIN", 32)
        Field("ComboBox120", "SIN", 33)
        Field("ComboBox131", "SIN", 29)
        Field("ComboBox132", "SIF", 7)
        Field("CheckBox133", "SIF", 8)
        Field("CheckBox134", "SIF", 9)
        Field("ComboBox135", "SIF", 23)
        Field("CheckBox150", "SIN", 45)
        Field("ComboBox151", "SIN", 24)
        Field("ComboBox155", "SIF", 26)
        Field("ComboBox159", "SIN", 56)
        Field("CheckBox160", "SIN", 28)

        Dim Seconds(,) As String = New String(,) {{"0 Sec.", "0"}, {"1 Sec.", "1"}, {"2 Sec.", "2"}, {"3 Sec.", "3"}, {"4 Sec.", "4"}, {"5 Sec.", "5"}, {"10 Sec.", "10"}, {"30 Sec.", "30"}, {"-5 Sec.", "-5"}, {"-10 Sec.", "-10"}}
        Dim Keys(,) As String = KeyList()
        Codes("ComboBox102_A") = Keys
        Codes("ComboBox102_B") = Keys
        Codes("ComboBox103") = Keys
        Codes("ComboBox105") = Seconds
        Codes("ComboBox106") = Seconds
        Codes("ComboBox108") = New String(,) {{"Off", "0"}, {"Marked Channels", "1"}, {"All Channels", "2"}}
        Codes("ComboBox109") = New String(,) {{"Auto", "AUTO"}, {"Manual", "MAN"}, {"Default", "DFLT"}}
        Codes("ComboBox110") = New String(,) {{"0", "0"}, {"1", "1"}, {"2", "2"}, {"3", "3"}, {"4", "4"}, {"5", "5"}, {"6", "6"}, {"7", "7"}, {"8", "8"}, {"9", "9"}, {"10", "10"}, {"11", "11"}, {"12", "12"}, {"13", "13"}, {"14", "14"}}
        Codes("ComboBox114") = New String(,) {{".5 Mile", "50"}, {"1 Mile", "100"}, {"3 Miles", "300"}, {"5 Miles", "500"}, {"10 Miles", "1000"}, {"20 Miles", "2000"}, {"30 Miles", "3000"}, {"50 Miles", "5000"}}
        Codes("ComboBox115") = New String(,) {{"ID Scan", "0"}, {"ID Search", "1"}}
        Codes("ComboBox117") = New String(,) {{"Ignore", "0"}, {"Analog", "1"}, {"Analog & Digital", "2"}}
        Codes("ComboBox118") = New String(,) {{"Off", "0"}, {"On", "1"}, {"Only", "2"}}
        Codes("ComboBox119") = Numbered("Off", "Alert ", 9)
        Codes("ComboBox120") = Numbered("Auto", "Level ", 15)
        Codes("ComboBox131") = New String(,) {{"Decimal", "0"}, {"AFS", "1"}}
        Codes("ComboBox132") = New String(,) {{"Auto", "AUTO"}, {"AM", "AM"}, {"FM", "FM"}, {"NFM", "NFM"}}
        Codes("ComboBox135") = New String(,) {{"Off", "00"}}
        Codes("ComboBox151") = NumberTags()
        Codes("ComboBox155") = New String(,) {{"0", "0"}, {"100", "100"}, {"200", "200"}, {"300", "300"}, {"400", "400"}, {"500", "500"}}
        Codes("ComboBox159") = New String(,) {{"Off", "OFF"}, {"Blue", "BLUE"}, {"Red", "RED"}, {"Magenta", "MAGENTA"}, {"Green", "GREEN"}, {"Cyan", "CYAN"}, {"Yellow", "YELLOW"}, {"White", "WHITE"}}

        GridFields("CIN") = New Dictionary(Of String, Integer) From {{"ChannelName", 2}, {"Frequency", 3}, {"Modulation", 4}, {"Tone", 5}, {"ToneLO", 6}, {"Lockout", 7}, {"Pri", 8}, {"Att", 9}, {"AlertTone", 10}, {"AlertLevel", 11}, {"Record", 16}, {"AudioType", 17}, {"P25NAC", 18}, {"NumberTag", 19}, {"AlertColor", 20}, {"AlertLight", 21}, {"VolOffset", 22}}
        GridFields("TIN") = New Dictionary(Of String, Integer) From {{"TGIDName", 2}, {"TGID", 3}, {"Lockout", 4}, {"Pri", 5}, {"AlertTone", 6}, {"AlertLevel", 7}, {"Record", 11}, {"AudioType", 13}, {"NumberTag", 14}, {"AlertColor", 15}, {"AlertLight", 16}, {"VolOffset", 17}, {"TDMASlot", 18}}
        GridFields("TFQ") = New Dictionary(Of String, Integer) From {{"Frequency", 2}, {"LCN", 3}, {"Lockout", 4}, {"ColorCode", 13}}
    End Sub

    Private Shared Function KeyList() As String(,)
        Dim k(100, 1) As String
        k(0, 0) = "None" : k(0, 1) = "."
        For i As Integer = 0 To 99
            k(i + 1, 0) = i.ToString : k(i + 1, 1) = i.ToString
        Next
        Return k
    End Function

    Private Shared Function Numbered(Zero As String, Prefix As String, Last As Integer) As String(,)
        Dim k(Last, 1) As String
        k(0, 0) = Zero : k(0, 1) = "0"
        For i As Integer = 1 To Last
            k(i, 0) = Prefix & i : k(i, 1) = i.ToString
        Next
        Return k
    End Function

    Private Shared Function NumberTags() As String(,)
        Dim k(1000, 1) As String
        k(0, 0) = "None" : k(0, 1) = "NONE"
        For i As Integer = 0 To 999
            k(i + 1, 0) = i.ToString : k(i + 1, 1) = i.ToString
        Next
        Return k
    End Function

    ''' <summary>
    ''' The record name of a tag: the text before its first comma.
    ''' </summary>
    Public Shared Function RecordType(Tag As Object) As String
        If Tag Is Nothing Then Return String.Empty
        Dim s As String = Tag.ToString
        Dim i As Integer = s.IndexOfAny(New Char() {","c, ControlChars.Cr, ControlChars.Lf})
        Return If(i < 0, s, s.Substring(0, i))
    End Function

    ''' <summary>
    ''' The tree level a record starts: 0 for systems, 1 for groups and sites, 2 for channels,
    ''' talk groups and site frequencies, and -1 for a line that belongs to the record before it.
    ''' </summary>
    Public Shared Function RecordLevel(Line As String) As Integer
        Select Case RecordType(Line)
            Case "SIN" : Return 0
            Case "GIN", "SIF" : Return 1
            Case "CIN", "TIN", "TFQ" : Return 2
            Case Else : Return -1
        End Select
    End Function

    Private Shared Function GetField(Tag As String, Index As Integer) As String
        Dim f() As String = FirstLine(Tag).Split(","c)
        Return If(Index < f.Length, f(Index), String.Empty)
    End Function

    Private Shared Function FirstLine(Tag As String) As String
        Dim i As Integer = Tag.IndexOf(vbCrLf, StringComparison.Ordinal)
        Return If(i < 0, Tag, Tag.Substring(0, i))
    End Function

    ''' <summary>
    ''' Returns Tag with field Index of its first line set to Value; the line grows when it is
    ''' shorter. Commas in Value become spaces so the fields stay apart.
    ''' </summary>
    Public Shared Function SetField(Tag As String, Index As Integer, Value As String) As String
        Dim Rest As String = Tag.Substring(FirstLine(Tag).Length)
        Dim f As New List(Of String)(FirstLine(Tag).Split(","c))
        While f.Count <= Index
            f.Add(String.Empty)
        End While
        f(Index) = If(Value, String.Empty).Replace(",", " ")
        Return String.Join(",", f) & Rest
    End Function

    ''' <summary>
    ''' The text a node shows: the name of a system, group, site, channel or talk group, or the
    ''' frequency of a site frequency.
    ''' </summary>
    Public Shared Function NodeText(Tag As String) As String
        Select Case RecordType(Tag)
            Case "SIN", "GIN", "SIF" : Return GetField(Tag, 3)
            Case "CIN", "TIN" : Return GetField(Tag, 2)
            Case "TFQ" : Return FormatFreq(GetField(Tag, 2))
            Case Else : Return Tag
        End Select
    End Function

    Private Shared Function NewNode(Tag As String) As TreeNode
        Return New TreeNode(NodeText(Tag)) With {.Tag = Tag}
    End Function

    ''' <summary>
    ''' Builds nodes from record lines in tree order and adds the systems to Nodes.
    ''' </summary>
    Public Shared Sub LinesToNodes(Lines As IEnumerable(Of String), Nodes As TreeNodeCollection)
        Dim Current(2) As TreeNode
        Dim Last As TreeNode = Nothing
        For Each Line As String In Lines
            If Line Is Nothing OrElse Line.Trim = String.Empty Then Continue For
            Dim Level As Integer = RecordLevel(Line)
            If Level = -1 Then
                If Last IsNot Nothing Then Last.Tag = Last.Tag.ToString & vbCrLf & Line
                Continue For
            End If
            ' A record that arrives without its parent has nowhere to go and is dropped.
            If Level > 0 AndAlso Current(Level - 1) Is Nothing Then Continue For
            ' A tag that already holds several lines (RR data) keeps them.
            Dim Node As TreeNode = NewNode(Line)
            If Level = 0 Then Nodes.Add(Node) Else Current(Level - 1).Nodes.Add(Node)
            Current(Level) = Node
            For i As Integer = Level + 1 To 2
                Current(i) = Nothing
            Next
            Last = Node
        Next
    End Sub

    ''' <summary>
    ''' The record lines of the nodes in tree order, the form the file and LinesToNodes use.
    ''' </summary>
    Public Shared Function NodesToLines(Nodes As TreeNodeCollection) As List(Of String)
        Dim Lines As New List(Of String)
        For Each n As TreeNode In Nodes
            Lines.AddRange(n.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
            Lines.AddRange(NodesToLines(n.Nodes))
        Next
        Return Lines
    End Function

#End Region

    Public Sub New()
        InitializeComponent()
        TreeView101.CallingForm = MyTreeView_B.Form.DynamicDatabase_B
        For Each Pair As KeyValuePair(Of String, String(,)) In Codes
            Dim Box As ComboBox = CType(Panel101.Controls(Pair.Key), ComboBox)
            For i As Integer = 0 To Pair.Value.GetLength(0) - 1
                Box.Items.Add(Pair.Value(i, 0))
            Next
        Next
        SetupGrid()
        ShowNode(Nothing)
    End Sub

#Region "File"

    ''' <summary>
    ''' Starts an empty database in gsDBFile.
    ''' </summary>
    Public Sub CreateDBFile()
        TreeView101.ClearSelectedNodes()
        TreeView101.Nodes.Clear()
        DBOpen = True
        SaveDBFile()
        ShowNode(Nothing)
        fMain.StatusBarDatabase()
    End Sub

    ''' <summary>
    ''' Reads gsDBFile into the tree: a DMA element holding one Record element per record line, in
    ''' tree order. A file that cannot be read leaves the database closed.
    ''' </summary>
    Public Sub OpenDBFile()
        If Not File.Exists(gsDBFile) Then Exit Sub
        Try
            Dim Root As XElement = XDocument.Load(gsDBFile).Root
            Dim Lines As IEnumerable(Of String) = Root.Elements("Record").Select(Function(r) r.Value).ToList
            _Settings = Root.Elements("Setting").Select(Function(r) r.Value).ToList
            TreeView101.BeginUpdate()
            TreeView101.ClearSelectedNodes()
            TreeView101.Nodes.Clear()
            LinesToNodes(Lines, TreeView101.Nodes)
            FrmRRDBChanges_B_C.ExpandToLevel(TreeView101.Nodes, DBOpenExpandLevel)
            DBOpen = True
            _Changed = False
        Catch ex As Exception
            DBOpen = False
            Message(Me, "Error Retriving Data From:" & vbCr & vbCr & gsDBFile & vbCr & vbCr & ex.Message, False)
        Finally
            TreeView101.EndUpdate()
        End Try
        ShowNode(Nothing)
        fMain.StatusBarDatabase()
    End Sub

    Public Sub SaveDBFile()
        FinishEdits()
        Try
            Dim Root As New XElement("DMA", NodesToLines(TreeView101.Nodes).Select(Function(l) New XElement("Record", l)), _Settings.Select(Function(l) New XElement("Setting", l)))
            Root.Save(gsDBFile)
            _Changed = False
        Catch ex As Exception
            Message(Me, "Unable To Save The Database" & vbCr & vbCr & gsDBFile & vbCr & vbCr & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the file; with unsaved changes it first asks to save them. Returns True when the
    ''' user cancels.
    ''' </summary>
    Public Function CloseDBFile() As Boolean
        FinishEdits()
        If DBOpen AndAlso _Changed Then
            Select Case MessageBox.Show(Me, "Save the changes to " & gsDBFile & "?", fMain.Text, MessageBoxButtons.YesNoCancel)
                Case DialogResult.Cancel : Return True
                Case DialogResult.Yes : SaveDBFile()
            End Select
        End If
        TreeView101.ClearSelectedNodes()
        TreeView101.Nodes.Clear()
        _Settings.Clear()
        DBOpen = False
        _Changed = False
        ShowNode(Nothing)
        fMain.StatusBarDatabase()
        Return False
    End Function

    Private _Changed As Boolean

    Private Sub MarkChanged()
        _Changed = True
    End Sub

#End Region

#Region "Tree and settings panel"

    Private Sub TreeView101_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView101.AfterSelect
        FinishEdits()
        ShowNode(TreeView101.SelectedNode)
        ' A system imported from RadioReference can be compared with the RR database.
        Button117.Visible = False
        If e.Node IsNot Nothing Then EnableRRDBChangesButton_B(If(e.Node.Level = 0, e.Node, If(e.Node.Level = 1, e.Node.Parent, e.Node.Parent.Parent)), Button117)
    End Sub

    Private Sub Button117_Click(sender As Object, e As EventArgs) Handles Button117.Click
        CallFrmRRDBChanges(ParentForm)
    End Sub

    ''' <summary>
    ''' Shows the settings of a system, group or site and lists the channels of a group or site.
    ''' A channel shows its parent's settings and list, with its own row selected.
    ''' </summary>
    Private Sub ShowNode(Node As TreeNode)
        _Loading = True
        Dim Settings As TreeNode = Node
        If Settings IsNot Nothing AndAlso Settings.Level = 2 Then Settings = Settings.Parent
        _SettingsNode = Settings
        Dim Type As String = If(Settings Is Nothing, String.Empty, RecordType(Settings.Tag))
        Label101.Text = If(Settings Is Nothing, "Select A System, Group Or Site", DescribeType(Settings.Tag.ToString))
        For Each Ctrl As Control In Panel101.Controls
            If Ctrl Is Label101 OrElse Ctrl.Name.StartsWith("Label") Then Continue For
            Dim Name As String = Ctrl.Name
            If Name.Contains("_") AndAlso Not Name.StartsWith("ComboBox102") Then Continue For
            Dim Index As Integer = -1
            Dim Map As Dictionary(Of String, Integer) = Nothing
            If Fields.TryGetValue(Name, Map) AndAlso Map.ContainsKey(Type) Then Index = Map(Type)
            Dim Shown As Boolean = Index > -1
            Ctrl.Visible = Shown
            Dim Caption As Control = Panel101.Controls("Label" & Name)
            If Caption IsNot Nothing Then Caption.Visible = Shown
            If Shown Then ShowValue(Ctrl, GetField(Settings.Tag.ToString, Index))
        Next
        ArrangeSettings()
        _Loading = False
        FillGrid(If(Settings IsNot Nothing AndAlso Settings.Level = 1, Settings, Nothing), Node)
    End Sub

    ''' <summary>
    ''' Places the shown settings one after another in columns across the panel, each control
    ''' beside its caption; a coordinate box has its degree, minute and second boxes after it.
    ''' </summary>
    Private Sub ArrangeSettings()
        Const ColumnWidth As Integer = 400
        Dim Columns As Integer = Math.Max(1, (Panel101.ClientSize.Width - 8) \ ColumnWidth)
        Dim Shown As List(Of Control) = Panel101.Controls.Cast(Of Control).Where(Function(c) Fields.ContainsKey(c.Name) AndAlso c.Visible).OrderBy(Function(c) c.TabIndex).ToList
        For i As Integer = 0 To Shown.Count - 1
            Dim x As Integer = 8 + (i Mod Columns) * ColumnWidth
            Dim y As Integer = 28 + (i \ Columns) * 30
            Dim Caption As Control = Panel101.Controls("Label" & Shown(i).Name)
            If Caption IsNot Nothing Then Caption.Location = New Point(x, y + 3)
            Shown(i).Location = New Point(x + 120, y)
        Next
        Dim Degrees As New Dictionary(Of Control, Control()) From {{TextBox112, {TextBox112_1, TextBox112_2, TextBox112_3}}, {TextBox113, {TextBox113_1, TextBox113_2, TextBox113_3}}}
        For Each Pair As KeyValuePair(Of Control, Control()) In Degrees
            For k As Integer = 0 To 2
                Pair.Value(k).Visible = Pair.Key.Visible
                Pair.Value(k).Location = New Point(Pair.Key.Right + 4 + k * 42, Pair.Key.Top)
            Next
        Next
    End Sub

    Private Sub Panel101_Resize(sender As Object, e As EventArgs) Handles Panel101.Resize
        ArrangeSettings()
    End Sub

    Private Shared Function DescribeType(Tag As String) As String
        Select Case RecordType(Tag)
            Case "SIN" : Return If(GetField(Tag, 2) = "CNV", "Conventional System", "Trunked System  (" & GetField(Tag, 2) & ")")
            Case "GIN" : Return If(GetField(Tag, 2) = "T", "Talk Group Group", "Channel Group")
            Case "SIF" : Return "Site"
            Case Else : Return RecordType(Tag)
        End Select
    End Function

    Private Sub ShowValue(Ctrl As Control, Value As String)
        If Ctrl Is TextBox112 OrElse Ctrl Is TextBox113 Then
            ' Stored as degrees, minutes and seconds with the hemisphere letter; shown in degrees.
            Dim v As String = Value.Trim
            Dim Negative As Boolean = v.EndsWith("S") OrElse v.EndsWith("W")
            v = v.TrimEnd("N"c, "S"c, "E"c, "W"c)
            Ctrl.Text = If(v.Contains(" "), ConvertDMStoDEG2(If(Negative, "-", String.Empty) & v), "0.000000")
            Exit Sub
        End If
        Dim Box As CheckBox = TryCast(Ctrl, CheckBox)
        If Box IsNot Nothing Then
            Box.Checked = Value = "1"
            Exit Sub
        End If
        Dim Pairs(,) As String = Nothing
        If Codes.TryGetValue(Ctrl.Name, Pairs) Then
            For i As Integer = 0 To Pairs.GetLength(0) - 1
                If Pairs(i, 1) = Value Then
                    Ctrl.Text = Pairs(i, 0)
                    Exit Sub
                End If
            Next
            Dim Combo As ComboBox = CType(Ctrl, ComboBox)
            If Value <> String.Empty AndAlso Not Combo.Items.Contains(Value) Then Combo.Items.Add(Value)
            Combo.Text = Value
            Exit Sub
        End If
        Ctrl.Text = Value
    End Sub

    ''' <summary>
    ''' The record value of what a settings control shows.
    ''' </summary>
    Private Shared Function ControlValue(Ctrl As Control) As String
        If Ctrl.Name = "TextBox112" OrElse Ctrl.Name = "TextBox113" Then
            Return ConvertDEGtoDMS2(If(IsNumericStr(Ctrl.Text.Trim), Ctrl.Text.Trim, "0"), Ctrl.Name = "TextBox112")
        End If
        Dim Box As CheckBox = TryCast(Ctrl, CheckBox)
        If Box IsNot Nothing Then Return If(Box.Checked, "1", "0")
        Dim Pairs(,) As String = Nothing
        If Codes.TryGetValue(Ctrl.Name, Pairs) Then
            For i As Integer = 0 To Pairs.GetLength(0) - 1
                If Pairs(i, 0) = Ctrl.Text Then Return Pairs(i, 1)
            Next
        End If
        Return Ctrl.Text.Trim
    End Function

    ''' <summary>
    ''' Writes what Control shows into the record of Node (a system, group or site). The name also
    ''' renames the node.
    ''' </summary>
    Public Sub SaveControlData(Control As Control, Node As TreeNode)
        If Node Is Nothing OrElse Control Is Nothing Then Exit Sub
        Dim Map As Dictionary(Of String, Integer) = Nothing
        Dim Type As String = RecordType(Node.Tag)
        If Not Fields.TryGetValue(Control.Name, Map) OrElse Not Map.ContainsKey(Type) Then Exit Sub
        Dim Value As String = ControlValue(Control)
        If Control Is TextBox101 Then Value = Mid(Value, 1, 16)
        Node.Tag = SetField(Node.Tag.ToString, Map(Type), Value)
        If Control Is TextBox101 Then Node.Text = Value
        MarkChanged()
    End Sub

    Private Sub Settings_Changed(sender As Object, e As EventArgs) Handles TextBox101.Leave, ComboBox102_A.SelectionChangeCommitted, ComboBox102_B.SelectionChangeCommitted,
        ComboBox103.SelectionChangeCommitted, CheckBox104.Click, ComboBox105.SelectionChangeCommitted, ComboBox106.SelectionChangeCommitted, CheckBox107.Click,
        ComboBox108.SelectionChangeCommitted, ComboBox109.SelectionChangeCommitted, ComboBox110.SelectionChangeCommitted, CheckBox111.Click, TextBox112.Leave, TextBox113.Leave,
        ComboBox114.SelectionChangeCommitted, ComboBox115.SelectionChangeCommitted, CheckBox116.Click, ComboBox117.SelectionChangeCommitted, ComboBox118.SelectionChangeCommitted,
        ComboBox119.SelectionChangeCommitted, ComboBox120.SelectionChangeCommitted, ComboBox131.SelectionChangeCommitted, ComboBox132.SelectionChangeCommitted, CheckBox133.Click,
        CheckBox134.Click, ComboBox135.SelectionChangeCommitted, CheckBox150.Click, ComboBox151.SelectionChangeCommitted, ComboBox155.SelectionChangeCommitted,
        ComboBox159.SelectionChangeCommitted, CheckBox160.Click
        If _Loading Then Exit Sub
        SaveControlData(CType(sender, Control), _SettingsNode)
    End Sub

    Private Sub Button115_Click(sender As Object, e As EventArgs) Handles Button115.Click
        TreeView101.BeginUpdate()
        TreeView101.ExpandAll()
        TreeView101.EndUpdate()
    End Sub

    Private Sub Button116_Click(sender As Object, e As EventArgs) Handles Button116.Click
        TreeView101.CollapseAll()
    End Sub

    ''' <summary>
    ''' Sorts Nodes by their text, and the nodes below them the same way.
    ''' </summary>
    Public Sub SortNodes(Nodes As TreeNodeCollection, Descending As Boolean)
        Dim List As List(Of TreeNode) = Nodes.Cast(Of TreeNode).ToList
        List = If(Descending, List.OrderByDescending(Function(n) n.Text, StringComparer.OrdinalIgnoreCase), List.OrderBy(Function(n) n.Text, StringComparer.OrdinalIgnoreCase)).ToList
        TreeView101.BeginUpdate()
        Nodes.Clear()
        For Each n As TreeNode In List
            Nodes.Add(n)
            SortNodes(n.Nodes, Descending)
        Next
        TreeView101.EndUpdate()
        MarkChanged()
        ShowNode(TreeView101.SelectedNode)
    End Sub

    ''' <summary>
    ''' Passes each name below Nodes through Change (name, frequency) and stores the non-Nothing
    ''' results; returns how many names changed.
    ''' </summary>
    Public Function UpdateNames(Nodes As TreeNodeCollection, Change As Func(Of String, String, String)) As Integer
        Dim Count As Integer
        For Each n As TreeNode In Nodes
            Dim Tag As String = n.Tag.ToString
            Dim Index As Integer = If(RecordLevel(Tag) = 2, 2, 3)
            If RecordType(Tag) <> "TFQ" Then
                Dim Frequency As String = If(RecordType(Tag) = "CIN", FormatFreq(GetField(Tag, 3)), String.Empty)
                Dim Name As String = Change(GetField(Tag, Index), Frequency)
                If Name IsNot Nothing AndAlso Not String.Equals(Name, GetField(Tag, Index), StringComparison.Ordinal) Then
                    n.Tag = SetField(Tag, Index, Mid(Name, 1, 16))
                    n.Text = NodeText(n.Tag.ToString)
                    Count += 1
                End If
            End If
            Count += UpdateNames(n.Nodes, Change)
        Next
        If Count > 0 Then
            MarkChanged()
            ShowNode(TreeView101.SelectedNode)
        End If
        Return Count
    End Function

#End Region

#Region "Channel grid"

    Private Shared ReadOnly FlagColumns() As String = {"ToneLO", "Att", "Pri", "Lockout", "Record"}

    Private Sub SetupGrid()
        DataGridView101.AutoGenerateColumns = False
        For Each Name As String In New String() {"ChannelName", "TGIDName", "Frequency", "TGID", "LCN", "Modulation", "Tone", "ToneLO", "Att", "Pri", "Lockout", "Record", "AlertTone", "AlertLevel", "AlertColor", "AlertLight", "AudioType", "P25NAC", "NumberTag", "VolOffset", "ColorCode", "TDMASlot"}
            Dim Column As DataGridViewColumn = If(FlagColumns.Contains(Name), CType(New DataGridViewCheckBoxColumn, DataGridViewColumn), New DataGridViewTextBoxColumn)
            Column.Name = Name
            Column.HeaderText = Name
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView101.Columns.Add(Column)
        Next
    End Sub

    ''' <summary>
    ''' Lists the channels, talk groups or site frequencies of Parent, one row each (the row's Tag
    ''' is the node), and makes the row of Selected current.
    ''' </summary>
    Private Sub FillGrid(Parent As TreeNode, Selected As TreeNode)
        _Loading = True
        DataGridView101.Rows.Clear()
        ' Mono's grid drops its columns when it is first bound to its form; they are made again.
        If DataGridView101.Columns.Count = 0 Then SetupGrid()
        _GridNode = Parent
        ' The columns of the kinds listed are shown first: a grid adds no rows while no column shows.
        Dim Shown As New HashSet(Of String)
        Dim Children As New List(Of TreeNode)
        If Parent IsNot Nothing Then
            For Each n As TreeNode In Parent.Nodes
                Dim Map As Dictionary(Of String, Integer) = Nothing
                If Not GridFields.TryGetValue(RecordType(n.Tag), Map) Then Continue For
                Children.Add(n)
                Shown.UnionWith(Map.Keys)
            Next
        End If
        For Each Column As DataGridViewColumn In DataGridView101.Columns
            Column.Visible = Shown.Contains(Column.Name)
        Next
        For Each n As TreeNode In Children
            Dim Tag As String = n.Tag.ToString
            Dim Row As DataGridViewRow = DataGridView101.Rows(DataGridView101.Rows.Add())
            Row.Tag = n
            For Each Pair As KeyValuePair(Of String, Integer) In GridFields(RecordType(Tag))
                Row.Cells(Pair.Key).Value = CellValue(Pair.Key, GetField(Tag, Pair.Value))
            Next
        Next
        For Each Row As DataGridViewRow In DataGridView101.Rows
            If Selected IsNot Nothing AndAlso Row.Tag Is Selected Then
                DataGridView101.CurrentCell = Row.Cells(DataGridView101.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
            End If
        Next
        _Loading = False
    End Sub

    Private Shared Function CellValue(Column As String, Value As String) As Object
        If FlagColumns.Contains(Column) Then Return Value = "1"
        If Column = "Frequency" Then Return FormatFreq(Value)
        Return Value
    End Function

    ''' <summary>
    ''' Writes a changed cell back into its node's record. A frequency that is not a number is
    ''' refused and the old value comes back.
    ''' </summary>
    Private Sub DataGridView101_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView101.CellValueChanged
        If _Loading OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim Row As DataGridViewRow = DataGridView101.Rows(e.RowIndex)
        Dim Node As TreeNode = TryCast(Row.Tag, TreeNode)
        Dim Column As String = DataGridView101.Columns(e.ColumnIndex).Name
        Dim Map As Dictionary(Of String, Integer) = Nothing
        If Node Is Nothing OrElse Not GridFields.TryGetValue(RecordType(Node.Tag), Map) OrElse Not Map.ContainsKey(Column) Then Exit Sub
        Dim Proposed As Object = Row.Cells(e.ColumnIndex).Value
        Dim Value As String
        If FlagColumns.Contains(Column) Then
            Value = If(CBool(If(Proposed, False)), "1", "0")
        ElseIf Column = "Frequency" Then
            Value = FormatFreq2(If(Proposed, String.Empty).ToString)
            ' A frequency left as it was (a new record's 0.0000 too) is no change, and gets no message here.
            If Value = FormatFreq2(GetField(Node.Tag.ToString, Map(Column))) Then Exit Sub
            If Not IsNumericStr(Value) OrElse Val(Value) <= 0 Then
                _Loading = True
                Row.Cells(e.ColumnIndex).Value = CellValue(Column, GetField(Node.Tag.ToString, Map(Column)))
                ' The cell's edit box takes the old value too, so the edit ends on it with no second message.
                If DataGridView101.EditingControl IsNot Nothing AndAlso DataGridView101.CurrentCell Is Row.Cells(e.ColumnIndex) Then DataGridView101.EditingControl.Text = Row.Cells(e.ColumnIndex).Value.ToString
                _Loading = False
                Message(Me, "Invalid Frequency", False)
                Exit Sub
            End If
        Else
            Value = If(Proposed, String.Empty).ToString
            If Column.EndsWith("Name") Then Value = Mid(Value, 1, 16)
        End If
        Node.Tag = SetField(Node.Tag.ToString, Map(Column), Value)
        Node.Text = NodeText(Node.Tag.ToString)
        MarkChanged()
    End Sub

    Private Sub DataGridView101_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridView101.CurrentCellDirtyStateChanged
        ' A check box counts as changed when it is clicked, not when the cell is left.
        If TypeOf DataGridView101.CurrentCell Is DataGridViewCheckBoxCell Then DataGridView101.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Ends a cell or settings edit in progress so that its value reaches the record.
    ''' </summary>
    Public Sub FinishEdits()
        If DataGridView101.IsCurrentCellInEditMode Then DataGridView101.EndEdit()
        If _SettingsNode IsNot Nothing AndAlso (TextBox101.Focused OrElse TextBox112.Focused OrElse TextBox113.Focused) Then
            SaveControlData(TextBox101, _SettingsNode)
            SaveControlData(TextBox112, _SettingsNode)
            SaveControlData(TextBox113, _SettingsNode)
        End If
    End Sub

    ''' <summary>
    ''' The value of the named column in the current grid row (Nothing without a row).
    ''' </summary>
    Public Function FindReplaceModifyRow(TypeData As Integer, ColumnName As String) As Object
        If DataGridView101.CurrentRow Is Nothing OrElse Not DataGridView101.Columns.Contains(ColumnName) Then Return Nothing
        Return DataGridView101.CurrentRow.Cells(ColumnName).Value
    End Function

    ''' <summary>
    ''' Sets the named column of the current grid row, which writes it into the row's record.
    ''' </summary>
    Public Sub FindReplaceModifyRow(TypeData As Integer, ColumnName As String, Value As Object)
        If DataGridView101.CurrentRow Is Nothing OrElse Not DataGridView101.Columns.Contains(ColumnName) Then Exit Sub
        DataGridView101.CurrentRow.Cells(ColumnName).Value = Value
    End Sub

#End Region

#Region "Editing the tree"

    Private _LastSystem As TreeNode

    ''' <summary>
    ''' A new system node (not yet in any tree) of the given type name: "Conventional" or a name
    ''' holding "DMR", "EDACS", "LTR", "P25" or "Motorola". A trunked system gets its TRN line.
    ''' </summary>
    Public Function AddSystem(Name As String, Type As String, QuickKey As String, NumberTag As String) As TreeNode
        Dim Code As String = SystemCode(Type)
        Dim Tag As String = SetField(SetField(DMADefaults.GetSINDefaults, 2, Code), 3, Mid(Name, 1, 16))
        If QuickKey <> String.Empty Then Tag = SetField(Tag, 4, QuickKey)
        If NumberTag <> String.Empty Then Tag = SetField(Tag, 24, NumberTag)
        If Code <> "CNV" Then Tag &= vbCrLf & DMADefaults.GetTRNDefaults
        _LastSystem = NewNode(Tag)
        Return _LastSystem
    End Function

    Private Shared Function SystemCode(Type As String) As String
        If Type.Contains("Conv") OrElse Type = "CNV" Then Return "CNV"
        If Type.Contains("EDACS") Then Return If(Type.Contains("SCAT"), "EDS", "EDN")
        If Type.Contains("LTR") Then Return "LTR"
        If Type.Contains("P25") OrElse Type.Contains("DMR") OrElse Type.Contains("Motorola") OrElse Type.Contains("NXDN") Then Return "MP25"
        Return If(Type.Length <= 4, Type.ToUpper, "M82S")
    End Function

    ''' <summary>
    ''' A new site node for the trunked system System (not yet added to it).
    ''' </summary>
    Public Function AddSite(Name As String, Type As String, System As TreeNode, QuickKey As String, Latitude As String, Longitude As String, Range As String, Modulation As String) As TreeNode
        If System Is Nothing Then Return Nothing
        Dim Tag As String = SetField(DMADefaults.GetSIFDefaults, 3, Mid(Name, 1, 16))
        If QuickKey <> String.Empty Then Tag = SetField(Tag, 4, QuickKey)
        If Modulation <> String.Empty Then Tag = SetField(Tag, 7, Modulation)
        If Latitude <> String.Empty Then Tag = SetField(Tag, 19, Latitude)
        If Longitude <> String.Empty Then Tag = SetField(Tag, 20, Longitude)
        If Range <> String.Empty Then Tag = SetField(Tag, 21, Range)
        Return NewNode(Tag)
    End Function

    ''' <summary>
    ''' A new group node: Type "C" for channels, "T" for talk groups.
    ''' </summary>
    Public Function AddGroup(Name As String, Type As String, QuickKey As String, Latitude As String, Longitude As String) As TreeNode
        Dim Tag As String = SetField(SetField(DMADefaults.GetGINDefaults, 2, Type), 3, Mid(Name, 1, 16))
        If QuickKey <> String.Empty Then Tag = SetField(Tag, 4, QuickKey)
        If Latitude <> String.Empty Then Tag = SetField(Tag, 12, Latitude)
        If Longitude <> String.Empty Then Tag = SetField(Tag, 13, Longitude)
        Return NewNode(Tag)
    End Function

    ''' <summary>
    ''' A new channel for Parent: a CIN under a channel group (Value is the frequency), a TIN under
    ''' a talk group group (Value is the TGID) or a TFQ under a site (Value is the frequency).
    ''' </summary>
    Public Function AddChannel(Name As String, Value As String, Modulation As String, Tone As String, Lockout As String, Priority As String, AudioType As String, Parent As TreeNode, ColorCode As String, Slot As String, NumberTag As String) As TreeNode
        If Parent Is Nothing Then Return Nothing
        Dim Tag As String
        Select Case RecordType(Parent.Tag)
            Case "SIF"
                Tag = SetField(DMADefaults.GetTFQDefaults, 2, FormatFreq2(Value))
                If ColorCode <> String.Empty Then Tag = SetField(Tag, 13, ColorCode)
                If Lockout <> String.Empty Then Tag = SetField(Tag, 4, Lockout)
            Case "GIN"
                If GetField(Parent.Tag.ToString, 2) = "T" Then
                    Tag = SetField(SetField(DMADefaults.GetTINDefaults, 2, Mid(Name, 1, 16)), 3, Value)
                    If Lockout <> String.Empty Then Tag = SetField(Tag, 4, Lockout)
                    If Priority <> String.Empty Then Tag = SetField(Tag, 5, Priority)
                    If AudioType <> String.Empty Then Tag = SetField(Tag, 13, AudioType)
                    If NumberTag <> String.Empty Then Tag = SetField(Tag, 14, NumberTag)
                    If Slot <> String.Empty Then Tag = SetField(Tag, 18, Slot)
                Else
                    Tag = SetField(SetField(DMADefaults.GetCINDefaults, 2, Mid(Name, 1, 16)), 3, FormatFreq2(Value))
                    If Modulation <> String.Empty Then Tag = SetField(Tag, 4, Modulation)
                    If Tone <> String.Empty Then Tag = SetField(Tag, 5, Tone)
                    If Lockout <> String.Empty Then Tag = SetField(Tag, 7, Lockout)
                    If Priority <> String.Empty Then Tag = SetField(Tag, 8, Priority)
                    If AudioType <> String.Empty Then Tag = SetField(Tag, 17, AudioType)
                    If NumberTag <> String.Empty Then Tag = SetField(Tag, 19, NumberTag)
                End If
            Case Else
                Return Nothing
        End Select
        Return NewNode(Tag)
    End Function

    Private Sub Button108_Click(sender As Object, e As EventArgs) Handles Button108.Click
        If Not CheckOpen() Then Exit Sub
        Dim Conventional As Boolean = MyMessageBox.Show(Me, "Add A Conventional System?" & vbCr & vbCr & "No Adds A Trunked System", "Add System", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
        Dim Node As TreeNode = AddSystem("New System", If(Conventional, "Conventional", "M82S"), String.Empty, String.Empty)
        TreeView101.Nodes.Add(Node)
        TreeView101.SelectedNode = Node
        MarkChanged()
    End Sub

    ''' <summary>
    ''' Adds a group to the selected system; to a trunked system it offers a site instead.
    ''' </summary>
    Private Sub Button109_Click(sender As Object, e As EventArgs) Handles Button109.Click
        If Not CheckOpen() Then Exit Sub
        Dim System As TreeNode = TreeView101.SelectedNode
        While System IsNot Nothing AndAlso System.Level > 0
            System = System.Parent
        End While
        If System Is Nothing Then
            Message(Me, "Select A System First", False)
            Exit Sub
        End If
        Dim Node As TreeNode
        If GetField(System.Tag.ToString, 2) = "CNV" Then
            Node = AddGroup("New Group", "C", String.Empty, String.Empty, String.Empty)
        ElseIf MyMessageBox.Show(Me, "Add A Site?" & vbCr & vbCr & "No Adds A Talk Group Group", "Add", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Node = AddSite("New Site", GetField(System.Tag.ToString, 2), System, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty)
        Else
            Node = AddGroup("New Group", "T", String.Empty, String.Empty, String.Empty)
        End If
        System.Nodes.Add(Node)
        TreeView101.SelectedNode = Node
        MarkChanged()
    End Sub

    Private Sub Button110_Click(sender As Object, e As EventArgs) Handles Button110.Click
        If Not CheckOpen() Then Exit Sub
        Dim Parent As TreeNode = TreeView101.SelectedNode
        If Parent IsNot Nothing AndAlso Parent.Level = 2 Then Parent = Parent.Parent
        If Parent Is Nothing OrElse Parent.Level <> 1 Then
            Message(Me, "Select A Group Or Site First", False)
            Exit Sub
        End If
        Dim Node As TreeNode = AddChannel("New Channel", If(RecordType(Parent.Tag) = "GIN" AndAlso GetField(Parent.Tag.ToString, 2) = "T", "0", "0.0000"), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, Parent, String.Empty, String.Empty, String.Empty)
        If RecordType(Node.Tag) = "CIN" Then Node.Tag = SetField(Node.Tag.ToString, 3, "00000000")
        Parent.Nodes.Add(Node)
        TreeView101.SelectedNode = Node
        MarkChanged()
    End Sub

    Private Sub Button111_Click(sender As Object, e As EventArgs) Handles Button111.Click
        DeleteSystem_Group_Channel()
    End Sub

    ''' <summary>
    ''' Deletes the selected nodes with everything below them, after asking when the option says
    ''' so.
    ''' </summary>
    Public Sub DeleteSystem_Group_Channel()
        If Not TreeView101.IsSelectedNodes Then Exit Sub
        Dim Selected As New List(Of TreeNode)(TreeView101.SelectedNodes)
        If AreYouSurePrompt AndAlso MyMessageBox.Show(Me, "Delete " & Selected.Count & " Selected Item(s)?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        TreeView101.ClearSelectedNodes()
        For Each n As TreeNode In Selected
            n.Remove()
        Next
        MarkChanged()
        ShowNode(Nothing)
    End Sub

    Private Function CheckOpen() As Boolean
        If DBOpen Then Return True
        Message(Me, DB_Fav_Msg1, False)
        Return False
    End Function

    ''' <summary>
    ''' Edits the band plan of the selected site (or of its system) with FrmBandPlan_B; the plan is
    ''' the line of the record that starts with its plan name.
    ''' </summary>
    Private Sub Button112_Click(sender As Object, e As EventArgs) Handles Button112.Click
        Dim Node As TreeNode = TreeView101.SelectedNode
        While Node IsNot Nothing AndAlso Node.Level > 1
            Node = Node.Parent
        End While
        If Node Is Nothing OrElse RecordType(Node.Tag) = "GIN" OrElse GetField(Node.Tag.ToString, 2) = "CNV" Then
            Message(Me, "Select A Trunked System Or Site", False)
            Exit Sub
        End If
        Dim Lines As New List(Of String)(Node.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None))
        Dim Plan As Integer = Lines.FindIndex(Function(l) RecordType(l) = "MCP" OrElse RecordType(l) = "CBP")
        Using Frm As New FrmBandPlan_B
            Frm.Tag = If(Plan > -1, Lines(Plan), SetField(DMADefaults.GetMCPDefaults2, 1, GetField(Node.Tag.ToString, 1)))
            Frm.ShowDialog(Me)
            Dim Result As String = CStr(Frm.Tag)
            If Result = String.Empty Then Exit Sub
            If Plan > -1 Then Lines(Plan) = Result Else Lines.Add(Result)
        End Using
        Node.Tag = String.Join(vbCrLf, Lines)
        MarkChanged()
    End Sub

#End Region

#Region "Import"

    Private Sub Button107_Click(sender As Object, e As EventArgs) Handles Button107.Click
        If Not CheckOpen() Then Exit Sub
        FrmImportTree_B.ShowImport(Me, String.Empty)
    End Sub

    ''' <summary>
    ''' Imports rows from the clipboard (FrmImportClipboard_A_B_C_D) as channels of the selected
    ''' group, or of a new system when a system is selected.
    ''' </summary>
    Private Sub Button118_Click(sender As Object, e As EventArgs) Handles Button118.Click
        If Not CheckOpen() Then Exit Sub
        If TreeView101.SelectedNode Is Nothing Then
            Message(Me, "Select A System, Group Or Channel", False)
            Exit Sub
        End If
        Using Frm As New FrmImportClipboard_A_B_C_D
            Frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Button113_Click(sender As Object, e As EventArgs) Handles Button113.Click
        If Not CheckOpen() Then Exit Sub
        Dim Frm As New FrmFindReplace
        Frm.Show(Me)
    End Sub

    Private Sub Button114_Click(sender As Object, e As EventArgs) Handles Button114.Click
        If Not CheckOpen() Then Exit Sub
        Dim Frm As New FrmDuplicates_A_B
        Frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Adds imported data to the database. Type 1: clipboard rows (name, frequency or TGID, LCN,
    ''' tone, mode, ... separated by tabs) as channels of the selected group, or of a new group;
    ''' type 2: the system nodes of an import tree; type 3: record lines in tree order.
    ''' </summary>
    Public Sub Import(Type As Integer, Rows As ArrayList, Nodes As TreeNodeCollection, Records As List(Of String), SystemName As String, GroupName As String)
        If Not CheckOpen() Then Exit Sub
        TreeView101.BeginUpdate()
        Try
            Select Case Type
                Case 1
                    If Rows Is Nothing Then Exit Select
                    Dim Group As TreeNode = TreeView101.SelectedNode
                    If Group IsNot Nothing AndAlso Group.Level = 2 Then Group = Group.Parent
                    If Group Is Nothing OrElse RecordType(Group.Tag) <> "GIN" Then
                        Dim System As TreeNode = AddSystem(If(SystemName = String.Empty, "Imported", SystemName), "Conventional", String.Empty, String.Empty)
                        TreeView101.Nodes.Add(System)
                        Group = AddGroup(If(GroupName = String.Empty, "Imported", GroupName), "C", String.Empty, String.Empty, String.Empty)
                        System.Nodes.Add(Group)
                    End If
                    For Each Row As String In Rows
                        Dim f() As String = Row.Split(ControlChars.Tab)
                        Dim Item As String = If(f.Length > 1, f(1), String.Empty)
                        Dim Channel As TreeNode = AddChannel(f(0), Item, If(f.Length > 4, f(4), String.Empty), If(f.Length > 3, f(3), String.Empty), String.Empty, String.Empty, String.Empty, Group, String.Empty, If(f.Length > 7, f(7), String.Empty), String.Empty)
                        If Channel IsNot Nothing Then Group.Nodes.Add(Channel)
                    Next
                Case 2
                    If Nodes Is Nothing Then Exit Select
                    For Each n As TreeNode In Nodes
                        TreeView101.Nodes.Add(CType(n.Clone, TreeNode))
                    Next
                Case 3
                    If Records IsNot Nothing Then RRLinesToNodes(Records, TreeView101.Nodes, True)
            End Select
        Finally
            TreeView101.EndUpdate()
        End Try
        MarkChanged()
        fMain.TabControl1.SelectedTab = fMain.TabPage11
        TabControl1.SelectedTab = TabPage101
    End Sub

    ''' <summary>
    ''' The older RadioReference import's call: the record lines as an ArrayList.
    ''' </summary>
    Public Sub Import(Type As Integer, Records As ArrayList, Nodes As TreeNodeCollection, SystemName As String, GroupName As String)
        Import(3, Nothing, Nodes, If(Records Is Nothing, Nothing, Records.Cast(Of Object).Select(Function(o) o.ToString).ToList), SystemName, GroupName)
    End Sub

    ''' <summary>
    ''' Builds the tree of a RadioReference system from its record lines into TV, for comparing it
    ''' with the database; the database itself is not changed.
    ''' </summary>
    Public Sub ImportRR(Lines As List(Of String), TV As TreeView, Mode As Integer, FromFile As Boolean)
        TV.Nodes.Clear()
        If Lines Is Nothing Then Exit Sub
        RRLinesToNodes(Lines, TV.Nodes, False)
    End Sub

    ''' <summary>
    ''' Adds to Nodes the records of RadioReference lines (SIN, GIN, SIF, CIN, TIN and TFQ, as the
    ''' import window and RRDB Changes build them), each value in the field this editor reads. The
    ''' RadioReference part of a line (from "RR=" on) follows its record: with Stamp in an RDB line
    ''' with the time of the import, else on a line of its own.
    ''' </summary>
    Private Sub RRLinesToNodes(Lines As IEnumerable(Of String), Nodes As TreeNodeCollection, Stamp As Boolean)
        Dim System As TreeNode = Nothing, Parent As TreeNode = Nothing
        For Each Line As String In Lines
            Dim f() As String = (Line & New String(","c, 20)).Split(","c)
            Dim Node As TreeNode = Nothing
            Select Case f(0)
                Case "SIN"
                    System = AddSystem(f(3), f(2), String.Empty, String.Empty)
                    Nodes.Add(System)
                    Node = System
                    Parent = Nothing
                Case "GIN", "SIF"
                    If System Is Nothing Then Continue For
                    If f(0) = "GIN" Then
                        Parent = AddGroup(f(3), f(2), String.Empty, ConvertDEGtoDMS2(f(4), True), ConvertDEGtoDMS2(f(5), False))
                    Else
                        Parent = AddSite(f(3), f(2), System, String.Empty, ConvertDEGtoDMS2(f(4), True), ConvertDEGtoDMS2(f(5), False), If(Val(f(6)) > 0, CStr(Val(f(6)) * 100), String.Empty), String.Empty)
                        Parent.Tag = SetField(Parent.Tag.ToString, 2, f(2))
                    End If
                    System.Nodes.Add(Parent)
                    Node = Parent
                Case "CIN"
                    ' The tone as "167.9 PL" or "023 DPL", the mode as its name or number.
                    Dim Tone As String = If(f(4).Contains("PL"), ImportValidationToneConversion1_B(f(4).Replace("DPL", String.Empty).Replace("PL", String.Empty)), String.Empty)
                    Dim Modulation As String = If(f(5) = "FM" OrElse f(5) = "1", "FM", If(f(5) = "AM" OrElse f(5) = "3", "AM", If(f(5) = "FMN" OrElse f(5) = "4", "NFM", String.Empty)))
                    Node = AddChannel(f(2), f(3), Modulation, Tone, If(f(14) = "1", "1", "0"), String.Empty, If(Tone = String.Empty, String.Empty, "1"), Parent, String.Empty, String.Empty, String.Empty)
                Case "TIN"
                    Node = AddChannel(f(2), f(3), String.Empty, String.Empty, If(f(8) = "1", "1", "0"), String.Empty, String.Empty, Parent, String.Empty, f(4), String.Empty)
                Case "TFQ"
                    Node = AddChannel(String.Empty, f(2), String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, Parent, String.Empty, String.Empty, String.Empty)
                    If Node IsNot Nothing Then Node.Tag = SetField(Node.Tag.ToString, 3, f(3))
            End Select
            If Node Is Nothing Then Continue For
            If RecordLevel(Line) = 2 Then Parent.Nodes.Add(Node)
            If RREqual(Line) > -1 Then
                If Stamp Then AppendRRNode(Node, Line) Else Node.Tag = Node.Tag.ToString & vbCrLf & GetRRInfo(Line.Replace(",", vbTab))
            End If
        Next
    End Sub

#End Region

#Region "Lookups used by other screens"

    ''' <summary>
    ''' Fills Box with one item per system: the name shown, the system type (CNV, M82S, ...)
    ''' kept as the item's hidden data.
    ''' </summary>
    Public Sub GetDatabaseSystemsWithSystemName(Box As ComboBox)
        Box.Items.Clear()
        For Each n As TreeNode In TreeView101.Nodes
            Box.Items.Add(New MyList(n.Text, GetField(n.Tag.ToString, 2)))
        Next
    End Sub

    ''' <summary>
    ''' Sets the lockout of every talk group TGID in the system named SystemName.
    ''' </summary>
    Public Sub EnumerateTreeViewSetLockoutTGID(SystemName As String, TGID As String, Lockout As Boolean)
        For Each System As TreeNode In TreeView101.Nodes
            If System.Text <> SystemName Then Continue For
            For Each Group As TreeNode In System.Nodes
                For Each n As TreeNode In Group.Nodes
                    If RecordType(n.Tag) = "TIN" AndAlso GetField(n.Tag.ToString, 3) = TGID Then
                        n.Tag = SetField(n.Tag.ToString, 4, If(Lockout, "1", "0"))
                        MarkChanged()
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Marks in List (one entry per number tag 0 to 999) the systems that use a number tag, as
    ''' "number tag - system name".
    ''' </summary>
    Public Sub EnumerateTreeViewGetSystemNumberTags(List() As String)
        For Each System As TreeNode In TreeView101.Nodes
            MarkNumberTag(List, GetField(System.Tag.ToString, 24), System.Text)
        Next
    End Sub

    Private Shared Sub MarkNumberTag(List() As String, NumberTag As String, Name As String)
        Dim n As Integer
        If Integer.TryParse(NumberTag, n) AndAlso n >= 0 AndAlso n < List.Length Then List(n) = n & " - " & Name
    End Sub

    ''' <summary>
    ''' Marks in List, as "number tag - name", the channels and talk groups that use a number tag
    ''' in the system chosen as "number tag - system name".
    ''' </summary>
    Public Sub EnumerateTreeViewGetChannelNumberTags(List() As String, SystemEntry As String)
        Dim SystemTag As String = SystemEntry.Split("-"c)(0).Trim
        For Each System As TreeNode In TreeView101.Nodes
            If GetField(System.Tag.ToString, 24) <> SystemTag Then Continue For
            For Each Group As TreeNode In System.Nodes
                For Each n As TreeNode In Group.Nodes
                    Dim Map As Dictionary(Of String, Integer) = Nothing
                    If GridFields.TryGetValue(RecordType(n.Tag), Map) AndAlso Map.ContainsKey("NumberTag") Then
                        MarkNumberTag(List, GetField(n.Tag.ToString, Map("NumberTag")), n.Text)
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Converts a channel's digital code field (P25 NAC / colour code / RAN / area) between the
    ''' stored form ("SRCH" or the number) and the shown form ("Search" or the number); ToDisplay
    ''' picks the direction.
    ''' </summary>
    Public Function ConvertToneConvChannels(Value As String, ToDisplay As Boolean) As String
        Return ConvertCode(Value, ToDisplay)
    End Function

    ''' <summary>
    ''' The same conversion for a site frequency's colour code / RAN / area field.
    ''' </summary>
    Public Function ConvertToneTrunkingFrequencies(Value As String, ToDisplay As Boolean) As String
        Return ConvertCode(Value, ToDisplay)
    End Function

    Private Shared Function ConvertCode(Value As String, ToDisplay As Boolean) As String
        Dim v As String = If(Value, String.Empty).Trim
        If ToDisplay Then Return If(v = "SRCH", "Search", v)
        If v = "Search" Then Return "SRCH"
        For Each Prefix As String In New String() {"NAC ", "Color Code ", "RAN ", "Area "}
            If v.StartsWith(Prefix) Then Return v.Substring(Prefix.Length).Trim
        Next
        Return v
    End Function

#End Region

#Region "Download and upload"

    Private Sub Button105_Click(sender As Object, e As EventArgs) Handles Button105.Click
        OpenDLUL(1)
    End Sub

    Private Sub Button106_Click(sender As Object, e As EventArgs) Handles Button106.Click
        OpenDLUL(2)
    End Sub

    ''' <summary>
    ''' Opens the transfer dialog: Tag 1 downloads from the scanner, 2 uploads to it.
    ''' </summary>
    Private Sub OpenDLUL(Type As Integer)
        If Not CheckOpen() Then Exit Sub
        If Not fMain.Allow(1, Nothing) Then Exit Sub
        FinishEdits()
        frmDLUL = New frmDLUL_B
        frmDLUL.Tag = Type
        frmDLUL.ShowDialog(Me)
        FrmDLULDispose()
    End Sub

    Public Sub FrmDLULDispose()
        If frmDLUL Is Nothing Then Exit Sub
        ' A dialog still showing is only closed: its ShowDialog in OpenDLUL returns and disposes it.
        If frmDLUL.Visible Then frmDLUL.Close() : Exit Sub
        frmDLUL.Dispose()
        frmDLUL = Nothing
    End Sub

    Private Function Send(Command As String) As String
        Dim Reply As String = fMain.TxrxSerialPortDLULModes(Command & vbCr)
        If Reply Is Nothing Then Reply = String.Empty
        Reply = Reply.Trim(ControlChars.Cr, ControlChars.Lf, " "c)
        If Reply = String.Empty OrElse Reply.EndsWith(",NG") OrElse Reply = "ERR" OrElse Reply.StartsWith("ERR") Then
            _Errors.AppendLine(Command & "  ->  " & If(Reply = String.Empty, "(no reply)", Reply))
        End If
        Return Reply
    End Function

    Public Sub DLULPrepare(Type As Integer)
        If Not fMain.Allow(1, Nothing) Then Return
        DLULCancelFlag = False
        VirtualScanner1.Panel1.Enabled = False
        fMain.TabControl1.Enabled = False
        Application.DoEvents()
        General.ChangeOperationModeDLUL()
        RadioSpecific.DisplaysOff()
        RadioSpecific.DisplayMsg(If(Type = 1, "D/L DATABASE", "U/L DATABASE"))
        Application.DoEvents()
        SerialPortSendReceive.ClearComPort()
        fMain.TxrxSerialPortDLULModes("PRG" & vbCr)
    End Sub

    Public Sub DLULCleanup(FromBandScope As Boolean)
        DLULCancelFlag = False
        fMain.TxrxSerialPortDLULModes_EPG_vbCr(FromBandScope, False)
        fMain.TimerPollStart()
        General.ChangeOperationModePoll()
        VirtualScanner1.Panel1.Enabled = True
        fMain.TabControl1.Enabled = True
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Walks a chain of scanner records: Command,Index answers with the record, whose field Next
    ''' (counted with the index inserted) holds the following index; -1 ends the chain.
    ''' </summary>
    Private Iterator Function Chain(Command As String, Head As String, NextField As Integer) As IEnumerable(Of String)
        Dim Index As String = Head
        Dim Seen As New HashSet(Of String)
        While IsNumericStr(Index) AndAlso CInt(Index) >= 0 AndAlso Seen.Add(Index) AndAlso Not DLULCancelFlag
            Dim Reply As String = Send(Command & "," & Index)
            If Not Reply.StartsWith(Command & ",") OrElse Reply.EndsWith(",NG") Then Exit While
            Dim Tag As String = Command & "," & Index & "," & Reply.Substring(Command.Length + 1)
            Yield Tag
            Index = GetField(Tag, NextField)
            Application.DoEvents()
        End While
    End Function

    ''' <summary>
    ''' The systems in the scanner, index to name, read with SIH and the SIN chain. Call between
    ''' DLULPrepare and DLULCleanup.
    ''' </summary>
    Public ReadOnly Property GetSystemsFromScanner As Dictionary(Of String, String)
        Get
            _ScannerSystems = New Dictionary(Of String, String)
            Dim Head As String = Send("SIH").Replace("SIH,", String.Empty)
            For Each Tag As String In Chain("SIN", Head, 14)
                _ScannerSystems(GetField(Tag, 1)) = GetField(Tag, 3)
            Next
            Return _ScannerSystems
        End Get
    End Property

    Public ReadOnly Property GetSystemsFromDatabase As List(Of String)
        Get
            Return TreeView101.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList
        End Get
    End Property

    ''' <summary>
    ''' Shows how full the scanner's memory is (MEM) in the transfer dialog.
    ''' </summary>
    Public Sub GetScannerMemory()
        Dim Reply As String = Send("MEM")
        If frmDLUL IsNot Nothing AndAlso Reply.StartsWith("MEM,") Then
            frmDLUL.Label10.Text = GetField(Reply, 1) & " %"
            frmDLUL.Label12.Text = _ScannerSystems.Count.ToString
        End If
    End Sub

    ''' <summary>
    ''' Runs the transfer the dialog is set up for. Failed commands are written to "Download
    ''' Errors.txt" or "Upload Errors.txt" in the program data folder.
    ''' </summary>
    Public Sub DownLoadUpload()
        If frmDLUL Is Nothing Then Exit Sub
        Dim Download As Boolean = CInt(frmDLUL.Tag) = 1
        Dim Started As Date = Now
        _Errors.Clear()
        DLULPrepare(If(Download, 1, 2))
        Try
            If Download Then
                If frmDLUL.DLCheckBox1.Checked Then DownloadSystems()
                If frmDLUL.DLCheckBox2.Checked Then DownloadSettings()
            Else
                If frmDLUL.ULCheckBox1.Checked Then UploadSystems()
                If frmDLUL.ULCheckBox2.Checked Then UploadSettings()
            End If
        Catch ex As Exception
            _Errors.AppendLine(ex.Message)
        End Try
        Dim Cancelled As Boolean = DLULCancelFlag
        DLULCleanup(False)
        If frmDLUL Is Nothing Then Exit Sub
        frmDLUL.Label14.Text = (Now - Started).ToString("mm\:ss")
        Dim FileName As String = If(Download, "Download Errors.txt", "Upload Errors.txt")
        Try
            If _Errors.Length > 0 Then File.WriteAllText(ProgramDataFilesPath & FileName, _Errors.ToString) Else File.Delete(ProgramDataFilesPath & FileName)
        Catch ex As Exception
        End Try
        frmDLUL.Label16.Text = _Errors.ToString.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Length.ToString
        frmDLUL.Label20.Text = If(_Errors.Length > 0, If(Download, "Download", "Upload") & " Errors - View The Log File """ & FileName & """", If(Cancelled, "Cancelled", "Finished"))
        frmDLUL.Button5.Text = "View """ & FileName & """ file"
        frmDLUL.Button5.Visible = _Errors.Length > 0
    End Sub

    Private Sub Count(Label As Label)
        Label.Text = (Val(Label.Text) + 1).ToString
    End Sub

    Private Sub DownloadSystems()
        Dim Wanted As New List(Of String)
        For Each Item As Object In frmDLUL.CheckedListBox1.CheckedItems
            Dim Entry As MyList = TryCast(Item, MyList)
            If Entry IsNot Nothing Then Wanted.Add(Entry.Data)
        Next
        ' The RadioReference stamps, which the scanner does not keep, come back by system name.
        Get_ULDLRRDB_BeforeULDL_B(Nothing, "DL")
        If frmDLUL.DLRadioButton1.Checked Then TreeView101.Nodes.Clear()
        KeepSetting(Send("QSL"))
        frmDLUL.ProgressBar1.Maximum = Math.Max(1, Wanted.Count)
        frmDLUL.ProgressBar1.Value = 0
        For Each Index As String In Wanted
            If DLULCancelFlag Then Exit For
            Dim Lines As New List(Of String)
            Dim SystemTag As String = Chain("SIN", Index, 14).FirstOrDefault
            If SystemTag Is Nothing Then Continue For
            Lines.Add(SystemTag)
            Dim GroupQuickKeys As String = Send("QGL," & Index)
            If GroupQuickKeys.StartsWith("QGL,") AndAlso Not GroupQuickKeys.EndsWith(",NG") Then Lines.Add(GroupQuickKeys)
            Count(frmDLUL.Label2)
            If GetField(SystemTag, 2) = "CNV" Then
                For Each Group As String In Chain("GIN", GetField(SystemTag, 15), 7)
                    Lines.Add(Group) : Count(frmDLUL.Label4)
                    For Each Channel As String In Chain("CIN", GetField(Group, 9), 13)
                        Lines.Add(Channel) : Count(frmDLUL.Label6)
                    Next
                Next
            Else
                Dim Trunk As String = Send("TRN," & Index)
                If Trunk.StartsWith("TRN,") Then Lines.Add(Trunk)
                For Each Site As String In Chain("SIF", GetField(SystemTag, 15), 13)
                    Lines.Add(Site) : Count(frmDLUL.Label4)
                    For Each Frequency As String In Chain("TFQ", GetField(Site, 15), 6)
                        Lines.Add(Frequency) : Count(frmDLUL.Label6)
                    Next
                Next
                For Each Group As String In Chain("GIN", GetField(Trunk, 17), 7)
                    Lines.Add(Group) : Count(frmDLUL.Label4)
                    For Each TGID As String In Chain("TIN", GetField(Group, 9), 9)
                        Lines.Add(TGID) : Count(frmDLUL.Label6)
                    Next
                Next
            End If
            If frmDLUL.DLRadioButton2.Checked Then
                For Each Old As TreeNode In TreeView101.Nodes.Cast(Of TreeNode).Where(Function(n) n.Text = GetField(SystemTag, 3)).ToList
                    Old.Remove()
                Next
            End If
            LinesToNodes(Lines, TreeView101.Nodes)
            frmDLUL.ProgressBar1.Value = Math.Min(frmDLUL.ProgressBar1.Maximum, frmDLUL.ProgressBar1.Value + 1)
            Application.DoEvents()
        Next
        Put_ULDLRRDB_AfterDL_B(Nothing, "From_UL")
        Put_ULDLRRDB_AfterDL_B(Nothing, "From_DL")
        MarkChanged()
        ShowNode(Nothing)
    End Sub

    ''' <summary>
    ''' The fields after the index of a record, the form a set command takes them in.
    ''' </summary>
    Private Shared Function SetPart(Tag As String, First As Integer) As String
        Dim f() As String = FirstLine(Tag).Split(","c)
        Return If(First < f.Length, String.Join(",", f, First, f.Length - First), String.Empty)
    End Function

    ''' <summary>
    ''' Asks the scanner for a new record index with Command,ParentIndex and returns it.
    ''' </summary>
    Private Function Create(Command As String, ParentIndex As String) As String
        Dim Reply As String = Send(Command & "," & ParentIndex)
        Dim Index As String = GetField(Reply, 1)
        Return If(Reply.StartsWith(Command & ",") AndAlso IsNumericStr(Index), Index, String.Empty)
    End Function

    Private Sub UploadSystems()
        Dim Wanted As New HashSet(Of String)
        For Each Item As Object In frmDLUL.CheckedListBox1.CheckedItems
            Wanted.Add(Item.ToString)
        Next
        Dim Systems As List(Of TreeNode) = TreeView101.Nodes.Cast(Of TreeNode).Where(Function(n) Wanted.Contains(n.Text)).ToList
        Get_ULDLRRDB_BeforeULDL_B(Systems.Select(Function(n) n.Text.ReplaceNoSpacesToLower).ToList, "UL")
        If Not frmDLUL.ULRadioButton3.Checked Then
            ' Systems already in the scanner go first: all of them, or those with the same name.
            For Each Pair As KeyValuePair(Of String, String) In GetSystemsFromScanner
                If frmDLUL.ULRadioButton1.Checked OrElse Systems.Any(Function(n) n.Text = Pair.Value) Then Send("DSY," & Pair.Key)
            Next
        End If
        frmDLUL.ProgressBar1.Maximum = Math.Max(1, Systems.Count)
        frmDLUL.ProgressBar1.Value = 0
        For Each System As TreeNode In Systems
            If DLULCancelFlag Then Exit For
            Dim Tag As String = System.Tag.ToString
            Dim SystemIndex As String = Create("CSY", GetField(Tag, 2))
            If SystemIndex = String.Empty Then Continue For
            Send("SIN," & SystemIndex & "," & SetPart(Tag, 3))
            Count(frmDLUL.Label2)
            Dim Trunk As String = Tag.Split(New String() {vbCrLf}, StringSplitOptions.None).FirstOrDefault(Function(l) RecordType(l) = "TRN")
            Dim GroupQuickKeys As String = Tag.Split(New String() {vbCrLf}, StringSplitOptions.None).FirstOrDefault(Function(l) RecordType(l) = "QGL")
            If Trunk IsNot Nothing Then Send("TRN," & SystemIndex & "," & SetPart(Trunk, 1))
            For Each Child As TreeNode In System.Nodes
                Dim ChildTag As String = Child.Tag.ToString
                Dim IsSite As Boolean = RecordType(ChildTag) = "SIF"
                ' Sites, channel groups and talk group groups each have their own create command.
                Dim ChildIndex As String = Create(If(IsSite, "AST", If(GetField(ChildTag, 2) = "T", "AGT", "AGC")), SystemIndex)
                If ChildIndex = String.Empty Then Continue For
                Send(RecordType(ChildTag) & "," & ChildIndex & "," & SetPart(ChildTag, 3))
                Count(frmDLUL.Label4)
                For Each Leaf As TreeNode In Child.Nodes
                    Dim LeafTag As String = Leaf.Tag.ToString
                    Dim Kind As String = RecordType(LeafTag)
                    Dim LeafIndex As String = Create(If(Kind = "TFQ", "ACF", If(Kind = "TIN", "ACT", "ACC")), ChildIndex)
                    If LeafIndex = String.Empty Then Continue For
                    Send(Kind & "," & LeafIndex & "," & SetPart(LeafTag, 2))
                    Count(frmDLUL.Label6)
                    Application.DoEvents()
                Next
            Next
            SendQuickKeys("QGL," & SystemIndex, GroupQuickKeys)
            frmDLUL.ProgressBar1.Value = Math.Min(frmDLUL.ProgressBar1.Maximum, frmDLUL.ProgressBar1.Value + 1)
        Next
        SendQuickKeys("QSL", _Settings.FirstOrDefault(Function(l) RecordType(l) = "QSL"))
    End Sub

    ''' <summary>
    ''' Sends a quick key status (QSL, or QGL of a system): as the database keeps it, or as the
    ''' scanner holds it with every key that is off turned on; or nothing, as the dialog chooses.
    ''' </summary>
    Private Sub SendQuickKeys(Command As String, Kept As String)
        Dim AllOn As Boolean = frmDLUL.ULRadioButton5.Checked
        If Not AllOn AndAlso Not frmDLUL.ULRadioButton4.Checked Then Exit Sub
        Dim Status As String = If(AllOn, Send(Command), Kept)
        If Status Is Nothing OrElse Not Status.StartsWith(RecordType(Command) & ",") OrElse Status.EndsWith(",NG") Then Exit Sub
        Dim Digits As String = Status.Substring(4)
        Send(Command & "," & If(AllOn, Digits.Replace("2", "1"), Digits))
    End Sub

    ''' <summary>
    ''' Keeps a settings reply of the scanner in the database in place of the one kept before.
    ''' </summary>
    Private Sub KeepSetting(Reply As String)
        Dim Command As String = RecordType(Reply)
        If Reply.Length = Command.Length OrElse Reply.EndsWith(",NG") Then Exit Sub
        _Settings.RemoveAll(Function(l) RecordType(l) = Command)
        _Settings.Add(Reply)
        MarkChanged()
    End Sub

    Private Sub DownloadSettings()
        For Each Command As String In SettingCommands
            If DLULCancelFlag Then Exit For
            KeepSetting(Send(Command))
        Next
    End Sub

    Private Sub UploadSettings()
        For Each Line As String In _Settings.Where(Function(l) SettingCommands.Contains(RecordType(l)))
            If DLULCancelFlag Then Exit For
            Send(Line)
        Next
    End Sub

#End Region

End Class
