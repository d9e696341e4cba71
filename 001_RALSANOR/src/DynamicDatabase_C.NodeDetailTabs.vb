Option Compare Text

Imports System.Globalization

''' <summary>
''' The Band Plan, Location and Fleet Map tabs show the node that is selected. A site keeps its P25
''' band plan (a BandPlan_P25 line: 16 plans of base frequency and spacing, in Hz) and its Motorola
''' band plan (BandPlan_Mot: 6 plans of lower and upper frequency and spacing, in Hz, and offset)
''' after its record, with its band type in field 9. A department or site has a circle (latitude,
''' longitude and range in fields 5 to 7) or rectangles (Rectangle lines, two corners each), the
''' type in field 8 of a department and 11 of a site. A trunked system keeps its fleet map, blocks
''' 0 to 7 as hex digits (FleetMap). Field 1 of a line stays as it was read. The boxes write their
''' field when changed; the grids write their lines when their tab is left or the file is saved.
''' </summary>
Partial Public Class DynamicDatabase_C

    Private TabsNode As TreeNode
    Private TabsLoading As Boolean
    ''' <summary>The lines each grid showed when loaded, so an unedited grid writes nothing.</summary>
    Private ReadOnly GridsShown As New Dictionary(Of String, String)

    ''' <summary>The node itself, or the nearest node above it, of one of Types.</summary>
    Private Shared Function NodeOfType(ByVal Node As TreeNode, ByVal ParamArray Types() As String) As TreeNode
        Do While Node IsNot Nothing AndAlso Not Types.Contains(RecordType(Node))
            Node = Node.Parent
        Loop
        Return Node
    End Function

    ''' <summary>The fields of each line of Type that follows the node's record.</summary>
    Private Shared Function NodeLines(ByVal Node As TreeNode, ByVal Type As String) As List(Of String())
        Return Node.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None).Skip(1).Select(Function(l) l.Split(vbTab(0))).Where(Function(f) f(0) = Type).ToList
    End Function

    ''' <summary>Field 1 of the node's first line of Type, or empty for a new line.</summary>
    Private Shared Function LineReference(ByVal Node As TreeNode, ByVal Type As String) As String
        Dim Lines As List(Of String()) = NodeLines(Node, Type)
        Return If(Lines.Count > 0 AndAlso Lines(0).Length > 1, Lines(0)(1), String.Empty)
    End Function

    ''' <summary>
    ''' Gives the node a new Tag. The grid row that shows it keeps finding it by the node's own
    ''' hash, and its values follow the new record.
    ''' </summary>
    Private Sub SetNodeTag(ByVal Node As TreeNode, ByVal Tag As String)
        Dim Hash As String = CStr(Node.GetHashCode)
        Node.Tag = Tag
        Node.Text = NewNode(Tag).Text
        Dim f() As String = RecordFields(Node)
        RowChangedBusy = True
        For Each Table As DataTable In {DtSystems, DtDepartments, DtSites, DtUnitIDs, DtConvFreqs, DtTrunkingFreqs, DtTGIDChannels}
            If Table Is Nothing Then Continue For
            For Each Row As DataRow In Table.Rows
                If CStr(Row("NodeHashCode")) <> Hash Then Continue For
                For Each Field As Object() In LookupTable(f(0), String.Empty)
                    If Table.Columns.Contains(CStr(Field(5))) AndAlso CInt(Field(1)) < f.Length Then Row(CStr(Field(5))) = If(CStr(Field(5)) = "Frequency", FormatFreq1_C(f(CInt(Field(1)))), f(CInt(Field(1))))
                Next
            Next
        Next
        RowChangedBusy = False
        UpdateCaption()
    End Sub

    ''' <summary>Puts Value in field Index of the node's record.</summary>
    Private Sub SetRecordField(ByVal Node As TreeNode, ByVal Index As Integer, ByVal Value As String)
        Dim Lines() As String = Node.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)
        Dim f As New List(Of String)(Lines(0).Split(vbTab(0)))
        Do While f.Count <= Index
            f.Add(String.Empty)
        Loop
        If String.Equals(f(Index), Value, StringComparison.Ordinal) Then Exit Sub
        f(Index) = Value
        Lines(0) = String.Join(vbTab, f)
        SetNodeTag(Node, String.Join(vbCrLf, Lines))
    End Sub

    ''' <summary>The node's lines of Type become Lines, where the first of them stood or at the end.</summary>
    Private Sub SetNodeLines(ByVal Node As TreeNode, ByVal Type As String, ByVal Lines As IEnumerable(Of String()))
        Dim All As New List(Of String)(Node.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None))
        Dim At As Integer = All.FindIndex(1, Function(l) l.Split(vbTab(0))(0) = Type)
        If At < 0 Then At = All.Count
        For i As Integer = All.Count - 1 To 1 Step -1
            If All(i).Split(vbTab(0))(0) = Type Then All.RemoveAt(i)
        Next
        All.InsertRange(Math.Min(At, All.Count), Lines.Select(Function(f) String.Join(vbTab, f)))
        SetNodeTag(Node, String.Join(vbCrLf, All))
    End Sub

#Region "Show and write"

    Private Sub NodeTabs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox_TP12_1.SelectedIndex = 0
        ComboBox_TP12_2.SelectedIndex = 0
        MyDataGridView_C_TP12_1.ContextMenuStrip = ContextMenuStrip3
    End Sub

    ''' <summary>Writes what the tabs hold to the node they show, then shows Node.</summary>
    Private Sub ShowNodeTabs(ByVal Node As TreeNode)
        WriteNodeTabs()
        TabsNode = Node
        TabsLoading = True
        Dim Site As TreeNode = NodeOfType(Node, "Site")
        ShowBandPlan(Site, "BandPlan_P25", MyDataGridView_C_TP10_1)
        ShowBandPlan(Site, "BandPlan_Mot", MyDataGridView_C_TP11_1)
        ComboBox_TP11_1.SelectedItem = If(Site Is Nothing OrElse RecordFields(Site).Length < 10, Nothing, RecordFields(Site)(9))
        TabPage10.Enabled = Site IsNot Nothing
        TabPage11.Enabled = Site IsNot Nothing
        ShowLocation(NodeOfType(Node, "C-Group", "T-Group", "Site"))
        ShowFleetMap(NodeOfType(Node, "Trunk"))
        TabsLoading = False
    End Sub

    ''' <summary>Writes the edited grids of the tabs back to the node they show.</summary>
    Private Sub WriteNodeTabs()
        If TabsNode Is Nothing Then Exit Sub
        Dim Site As TreeNode = NodeOfType(TabsNode, "Site")
        For Each Grid As DataGridView In {MyDataGridView_C_TP10_1, MyDataGridView_C_TP11_1, MyDataGridView_C_TP12_1}
            Grid.EndEdit()
        Next
        If Site IsNot Nothing Then
            WriteGridLines(Site, "BandPlan_P25", {BandPlanLine(Site, "BandPlan_P25", MyDataGridView_C_TP10_1)})
            WriteGridLines(Site, "BandPlan_Mot", {BandPlanLine(Site, "BandPlan_Mot", MyDataGridView_C_TP11_1)})
        End If
        Dim Area As TreeNode = NodeOfType(TabsNode, "C-Group", "T-Group", "Site")
        If Area IsNot Nothing Then WriteGridLines(Area, "Rectangle", RectangleLines(Area))
    End Sub

    Private Sub WriteGridLines(ByVal Node As TreeNode, ByVal Type As String, ByVal Lines As IEnumerable(Of String()))
        Dim Text As String = String.Join(vbCrLf, Lines.Select(Function(f) String.Join(vbTab, f)))
        If GridsShown.ContainsKey(Type) AndAlso GridsShown(Type) = Text Then Exit Sub
        SetNodeLines(Node, Type, Lines)
        GridsShown(Type) = Text
    End Sub

    Private Sub NodeTabs_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView101.AfterSelect
        ShowNodeTabs(e.Node)
    End Sub

    Private Sub NodeTabs_Enter(sender As Object, e As EventArgs) Handles TabPage10.Enter, TabPage12.Enter, TabPage13.Enter
        If TreeView101.SelectedNode IsNot TabsNode Then ShowNodeTabs(TreeView101.SelectedNode)
    End Sub

    Private Sub NodeTabs_Leave(sender As Object, e As EventArgs) Handles TabPage10.Leave, TabPage12.Leave, TabPage13.Leave
        WriteNodeTabs()
    End Sub

#End Region

#Region "Band Plan"

    Private Shared Function CellText(ByVal Cell As DataGridViewCell) As String
        Return If(Cell.Value Is Nothing, String.Empty, Cell.Value.ToString.Trim)
    End Function

    ''' <summary>Shows a band plan line in its grid: its values from field 2, row by row; frequencies in MHz, spacing in kHz.</summary>
    Private Sub ShowBandPlan(ByVal Site As TreeNode, ByVal Type As String, ByVal Grid As DataGridView)
        Dim Lines As List(Of String()) = If(Site Is Nothing, New List(Of String()), NodeLines(Site, Type))
        Dim f() As String = If(Lines.Count > 0, Lines(0), New String() {})
        Dim i As Integer = 2
        For Each Row As DataGridViewRow In Grid.Rows
            For c As Integer = 1 To Grid.Columns.Count - 1
                Dim Value As String = If(i < f.Length, f(i), "0")
                Select Case Grid.Columns(c).Name
                    Case "Base", "LowerFrequency", "UpperFrequency" : Value = FormatFreq1_C(Value)
                    Case "Spacing" : Value = FormatSpaceFreq1_C(Value)
                End Select
                Row.Cells(c).Value = Value
                i += 1
            Next
        Next
        If Site IsNot Nothing Then GridsShown(Type) = String.Join(vbTab, BandPlanLine(Site, Type, Grid))
    End Sub

    ''' <summary>The band plan line that the grid holds, frequencies and spacing back in Hz.</summary>
    Private Function BandPlanLine(ByVal Site As TreeNode, ByVal Type As String, ByVal Grid As DataGridView) As String()
        Dim f As New List(Of String) From {Type, LineReference(Site, Type)}
        For Each Row As DataGridViewRow In Grid.Rows
            For c As Integer = 1 To Grid.Columns.Count - 1
                Dim Value As String = CellText(Row.Cells(c))
                Select Case Grid.Columns(c).Name
                    Case "Base", "LowerFrequency", "UpperFrequency" : Value = FormatFreq2_C(Value)
                    Case "Spacing" : Value = CStr(CInt(Val(Value) * 1000))
                End Select
                f.Add(Value)
            Next
        Next
        Return f.ToArray
    End Function

    ''' <summary>The site's band type; only a custom band type takes the plans of the grid.</summary>
    Private Sub ComboBox_TP11_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_TP11_1.SelectedIndexChanged
        MyDataGridView_C_TP11_1.ReadOnly = ComboBox_TP11_1.Text <> "Custom"
        Dim Site As TreeNode = NodeOfType(TabsNode, "Site")
        If TabsLoading OrElse Site Is Nothing OrElse ComboBox_TP11_1.SelectedItem Is Nothing Then Exit Sub
        SetRecordField(Site, 9, ComboBox_TP11_1.Text)
    End Sub

#End Region

#Region "Location"

    Private Function LocationTypeField(ByVal Area As TreeNode) As Integer
        Return If(RecordType(Area) = "Site", 11, 8)
    End Function

    Private Sub ShowLocation(ByVal Area As TreeNode)
        TabPage12.Enabled = Area IsNot Nothing
        MyDataGridView_C_TP12_1.Rows.Clear()
        If Area Is Nothing Then Exit Sub
        Dim f() As String = RecordFields(Area)
        Dim Field As Func(Of Integer, String) = Function(i) If(i < f.Length, f(i), String.Empty)
        TextBox_TP12_1.Text = Field(5)
        TextBox_TP12_2.Text = Field(6)
        TextBox_TP12_3.Text = Field(7)
        ComboBox_TP12_1.SelectedItem = If(Field(LocationTypeField(Area)) = "Rectangles", "Rectangles", "Circle")
        For Each Line As String() In NodeLines(Area, "Rectangle")
            MyDataGridView_C_TP12_1.Rows.Add(Line.Skip(2).Take(4).ToArray)
        Next
        GridsShown("Rectangle") = String.Join(vbCrLf, RectangleLines(Area).Select(Function(l) String.Join(vbTab, l)))
    End Sub

    ''' <summary>The Rectangle lines that the grid holds: the corners in decimal degrees.</summary>
    Private Function RectangleLines(ByVal Area As TreeNode) As List(Of String())
        Dim Reference As String = LineReference(Area, "Rectangle")
        Dim Lines As New List(Of String())
        For Each Row As DataGridViewRow In MyDataGridView_C_TP12_1.Rows
            Lines.Add({"Rectangle", Reference}.Concat(Row.Cells.Cast(Of DataGridViewCell).Select(Function(c) CellText(c))).ToArray)
        Next
        Return Lines
    End Function

    ''' <summary>A circle shows its centre and range, rectangles their grid with Add and Delete.</summary>
    Private Sub ComboBox_TP12_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_TP12_1.SelectedIndexChanged
        Dim Circle As Boolean = ComboBox_TP12_1.Text = "Circle"
        For Each Item As Control In TabPage12.Controls
            If Item.Name.StartsWith("TextBox_TP12_") OrElse (Item.Name.StartsWith("Label_TP12_") AndAlso Item IsNot Label_TP12_1) Then Item.Visible = Circle
        Next
        Button_TP12_2.Visible = Circle
        For Each Item As Control In {MyDataGridView_C_TP12_1, Button_TP12_3, Button_TP12_4, ComboBox_TP12_2}
            Item.Visible = Not Circle
        Next
        Dim Area As TreeNode = NodeOfType(TabsNode, "C-Group", "T-Group", "Site")
        If Not TabsLoading AndAlso Area IsNot Nothing Then SetRecordField(Area, LocationTypeField(Area), ComboBox_TP12_1.Text)
    End Sub

    ''' <summary>The circle's boxes write their field as they change; MyTextBox_C keeps them in range.</summary>
    Private Sub TextBox_TP12_TextChanged(sender As Object, e As EventArgs) Handles TextBox_TP12_1.TextChanged, TextBox_TP12_2.TextChanged, TextBox_TP12_3.TextChanged
        Dim Area As TreeNode = NodeOfType(TabsNode, "C-Group", "T-Group", "Site")
        If TabsLoading OrElse Area Is Nothing Then Exit Sub
        SetRecordField(Area, If(sender Is TextBox_TP12_1, 5, If(sender Is TextBox_TP12_2, 6, 7)), CType(sender, TextBox).Text)
    End Sub

    ''' <summary>The grid shows the corners in DEG or DMS (MyDataGridView_C.CellFormatting).</summary>
    Private Sub ComboBox_TP12_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_TP12_2.SelectedIndexChanged
        MyDataGridView_C_TP12_1.Refresh()
    End Sub

    Private Sub Button_TP12_3_Click(sender As Object, e As EventArgs) Handles Button_TP12_3.Click
        Dim Index As Integer = MyDataGridView_C_TP12_1.Rows.Add("0.000000", "0.000000", "0.000000", "0.000000")
        MyDataGridView_C_TP12_1.CurrentCell = MyDataGridView_C_TP12_1.Rows(Index).Cells(0)
    End Sub

    Private Sub Button_TP12_4_Click(sender As Object, e As EventArgs) Handles Button_TP12_4.Click
        For Each Row As DataGridViewRow In MyDataGridView_C_TP12_1.SelectedRows
            MyDataGridView_C_TP12_1.Rows.Remove(Row)
        Next
    End Sub

    Private Sub MyDataGridView_C_TP12_1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyDataGridView_C_TP12_1.KeyDown
        If e.KeyCode = Keys.Delete AndAlso Not MyDataGridView_C_TP12_1.IsCurrentCellInEditMode Then Button_TP12_4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The rectangle around the circle: its range in miles north, south, east and west of the
    ''' centre (69 miles a degree of latitude, fewer a degree of longitude away from the equator).
    ''' </summary>
    Private Sub Button_TP12_2_Click(sender As Object, e As EventArgs) Handles Button_TP12_2.Click
        Dim Latitude As Double = Val(TextBox_TP12_1.Text), Longitude As Double = Val(TextBox_TP12_2.Text)
        Dim North As Double = Val(TextBox_TP12_3.Text) / 69.0
        Dim East As Double = North / Math.Max(Math.Cos(Latitude * Math.PI / 180), 0.01)
        Dim Corner As Func(Of Double, String) = Function(d) d.ToString("F6", CultureInfo.InvariantCulture)
        MyDataGridView_C_TP12_1.Rows.Clear()
        MyDataGridView_C_TP12_1.Rows.Add(Corner(Math.Min(Latitude + North, 90)), Corner(Longitude - East), Corner(Math.Max(Latitude - North, -90)), Corner(Longitude + East))
        ComboBox_TP12_1.SelectedItem = "Rectangles"
    End Sub

    ''' <summary>Google Maps at the circle's centre, or at the middle of the selected rectangle.</summary>
    Private Sub Button_TP12_1_Click(sender As Object, e As EventArgs) Handles Button_TP12_1.Click
        Dim Latitude As Double = Val(TextBox_TP12_1.Text), Longitude As Double = Val(TextBox_TP12_2.Text)
        Dim Row As DataGridViewRow = MyDataGridView_C_TP12_1.CurrentRow
        If ComboBox_TP12_1.Text <> "Circle" AndAlso Row IsNot Nothing Then
            Latitude = (Val(CellText(Row.Cells(0))) + Val(CellText(Row.Cells(2)))) / 2
            Longitude = (Val(CellText(Row.Cells(1))) + Val(CellText(Row.Cells(3)))) / 2
        End If
        Try
            Process.Start("https://www.google.com/maps/search/?api=1&query=" & Latitude.ToString("F6", CultureInfo.InvariantCulture) & "," & Longitude.ToString("F6", CultureInfo.InvariantCulture))
        Catch ex As Exception
            Message(Me, ex.Message, False)
        End Try
    End Sub

    ''' <summary>The rectangle grid's menu: Select All, and Copy and Paste of whole rows as tab-separated lines.</summary>
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        MyDataGridView_C_TP12_1.SelectAll()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        Dim Rows = MyDataGridView_C_TP12_1.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index)
        If Rows.Any Then Clipboard.SetDataObject(String.Join(vbCrLf, Rows.Select(Function(r) String.Join(vbTab, r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CellText(c))))), True)
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        If Not Clipboard.ContainsText Then Exit Sub
        For Each Line As String In Clipboard.GetText.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim f() As String = Line.Split(vbTab(0))
            If f.Length = 4 AndAlso f.All(Function(v) IsNumericStr(v)) Then MyDataGridView_C_TP12_1.Rows.Add(f)
        Next
    End Sub

#End Region

#Region "Fleet Map"

    Private Function FleetMapBoxes() As ComboBox()
        Return {ComboBox_TP13_1, ComboBox_TP13_2, ComboBox_TP13_3, ComboBox_TP13_4, ComboBox_TP13_5, ComboBox_TP13_6, ComboBox_TP13_7, ComboBox_TP13_8}
    End Function

    Private Sub ShowFleetMap(ByVal Trunk As TreeNode)
        TabPage13.Enabled = Trunk IsNot Nothing
        Dim Lines As List(Of String()) = If(Trunk Is Nothing, New List(Of String()), NodeLines(Trunk, "FleetMap"))
        Dim Boxes() As ComboBox = FleetMapBoxes()
        For i As Integer = 0 To Boxes.Length - 1
            Dim Size As String = ConvertFleetMap(If(Lines.Count > 0 AndAlso Lines(0).Length > i + 2, Lines(0)(i + 2), "0"), True)
            Boxes(i).SelectedItem = If(Boxes(i).Items.Contains(Size), Size, "S-0")
        Next
    End Sub

    ''' <summary>
    ''' Size codes S-12, S-13 and S-14 take 2, 4 and 8 blocks from their own, so the blocks they
    ''' cover take no size of their own. A change writes the system's FleetMap line.
    ''' </summary>
    Private Sub ComboBox_TP13_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_TP13_1.SelectedIndexChanged, ComboBox_TP13_2.SelectedIndexChanged,
        ComboBox_TP13_3.SelectedIndexChanged, ComboBox_TP13_4.SelectedIndexChanged, ComboBox_TP13_5.SelectedIndexChanged, ComboBox_TP13_6.SelectedIndexChanged,
        ComboBox_TP13_7.SelectedIndexChanged, ComboBox_TP13_8.SelectedIndexChanged
        Dim Boxes() As ComboBox = FleetMapBoxes()
        Dim i As Integer = 0
        Do While i < Boxes.Length
            Dim Span As Integer = Array.IndexOf({"S-12", "S-13", "S-14"}, Boxes(i).Text)
            Dim Blocks As Integer = If(Span < 0, 1, 2 << Span)
            Boxes(i).Enabled = True
            For j As Integer = i + 1 To Math.Min(i + Blocks, Boxes.Length) - 1
                Boxes(j).Enabled = False
            Next
            i += Blocks
        Loop
        Dim Trunk As TreeNode = NodeOfType(TabsNode, "Trunk")
        If TabsLoading OrElse Trunk Is Nothing Then Exit Sub
        Dim Line As New List(Of String) From {"FleetMap", LineReference(Trunk, "FleetMap")}
        Line.AddRange(Boxes.Select(Function(b) ConvertFleetMap(b.Text, False)))
        SetNodeLines(Trunk, "FleetMap", {Line.ToArray})
    End Sub

#End Region

End Class
