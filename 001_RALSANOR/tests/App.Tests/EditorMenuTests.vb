Imports System.Reflection

''' <summary>
''' The class-5 editor's grid menu, and the text import's choice to keep the end of a long text tag.
''' </summary>
<Collection("Main")>
Public Class EditorMenuTests

    ''' <summary>
    ''' Selects the cells of Rows in Column, right-clicks the Column cell of the last row (the
    ''' first row with none), as the user opens the grid menu, then clicks Item.
    ''' </summary>
    Private Shared Sub GridMenu(Editor As DynamicDatabase_D, Column As String, Item As String, ParamArray Rows() As Integer)
        Dim Grid As DataGridView = Editor.GetDGV()
        Grid.ClearSelection()
        For Each Row As Integer In Rows
            Grid.Item(Column, Row).Selected = True
        Next
        Dim Cell As Drawing.Rectangle = Grid.GetCellDisplayRectangle(Grid.Columns(Column).Index, If(Rows.Length = 0, 0, Rows.Last), False)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Grid,
            {New MouseEventArgs(MouseButtons.Right, 1, Cell.X + 5, Cell.Y + 5, 0)})
        Dim Menu As ContextMenuStrip = CType(GetType(DynamicDatabase_D).GetProperty("ContextMenuStrip2", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Editor), ContextMenuStrip)
        Menu.Close()
        Menu.Items(Item).PerformClick()
    End Sub

    <Fact>
    Public Sub GridMenuChangesCaseFillsCopiesClearsAndSortsTheClickedColumn()
        DatabaseDTests.StartMain("NONE")
        Main.MaxChannels = 550
        Main.DBFile_D = String.Empty
        Dim Editor As New DynamicDatabase_D
        Main.DynDB_D = Editor
        Editor.Show()
        Application.DoEvents()
        Try
            Dim Rows As System.Data.DataRowCollection = Editor.DtConvFreqs.Rows
            Dim Names As Func(Of String()) = Function() Enumerable.Range(0, 4).Select(Function(i) Rows(i)("NAME").ToString).ToArray
            Rows(0)("NAME") = "fire 09" : Rows(1)("NAME") = "police" : Rows(2)("NAME") = "ems" : Rows(3)("NAME") = "alpha"
            Rows(0)("FRQ") = "154.4300" : Rows(3)("FRQ") = "460.0250"

            GridMenu(Editor, "NAME", "ABCDEFToolStripMenuItem2", 0, 1)
            Assert.Equal({"FIRE 09", "POLICE", "ems", "alpha"}, Names())
            ' Fill Series counts on from the top cell's trailing number.
            GridMenu(Editor, "NAME", "FillSeriesToolStripMenuItem", 0, 1)
            Assert.Equal("FIRE 10", Rows(1)("NAME"))
            GridMenu(Editor, "NAME", "CopyToolStripMenuItem", 0)
            GridMenu(Editor, "NAME", "PasteToolStripMenuItem", 3)
            GridMenu(Editor, "NAME", "FillDownToolStripMenuItem", 1, 2)
            Assert.Equal({"FIRE 09", "FIRE 10", "FIRE 10", "FIRE 09"}, Names())
            ' Clear puts back a name's default, an empty one.
            GridMenu(Editor, "NAME", "CutToolStripMenuItem", 3)
            GridMenu(Editor, "NAME", "abcdefToolStripMenuItem3", 0)
            GridMenu(Editor, "NAME", "AbcDefToolStripMenuItem1", 1)
            Assert.Equal({"fire 09", "Fire 10", "FIRE 10", ""}, Names())

            ' Frequencies sort by value, the empty ones last and in the order they stood.
            GridMenu(Editor, "FRQ", "SortDescendingToolStripMenuItem")
            Assert.Equal({"", "fire 09", "Fire 10", "FIRE 10"}, Names())
            Assert.Equal("460.0250", Rows(0)("FRQ"))
            Assert.Equal("2", Rows(1)("INDEX").ToString)
        Finally
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub ALongTextTagKeepsItsLast16CharactersWhileTicked()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
        Main.gsDBFile = DatabaseDTests.TempFile("DMA.xml")
        Dim Editor As DynamicDatabase_B = Main.DynDB_B
        Dim Import As FrmImportCSV = Nothing
        Try
            Editor.CreateDBFile()
            ' The window asks for its file as it opens: the user cancels and takes the clipboard.
            Using Cancel As New Timer With {.Interval = 100}
                AddHandler Cancel.Tick, Sub()
                                            For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Assembly Is GetType(Form).Assembly).ToList
                                                Dialog.DialogResult = DialogResult.Cancel
                                            Next
                                        End Sub
                Cancel.Start()
                Import = New FrmImportCSV
                Import.Show(Main.fMain)
            End Using
            Clipboard.SetDataObject("154.4300" & vbTab & "County Fire Dispatch Main" & vbCrLf & "460.0250" & vbTab & "Police", False)
            Import.Button3.PerformClick()
            Import.ComboBox1.SelectedItem = "Frequency"
            Import.ComboBox2.SelectedItem = "Text Tag"
            Import.Button5.PerformClick()
            Assert.Equal({"re Dispatch Main", "Police"}, Editor.TreeView101.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)

            ' Unticked, the editor keeps the first 16 characters.
            Import.CheckBox1.Checked = False
            Editor.TreeView101.SelectedNode = Nothing
            Import.Button5.PerformClick()
            Assert.Equal("County Fire Disp", Editor.TreeView101.Nodes(1).Nodes(0).Nodes(0).Text)

            ' A later line starts at its first field, and a line of ten fields leaves Ignore unticked.
            Assert.Equal("460.0250", Import.DataGridView14.Rows(1).Cells(0).Value)
            Clipboard.SetDataObject("1,2,3,4,5,6,7,8,9,10", False)
            Import.Button3.PerformClick()
            Assert.Equal("9", Import.DataGridView14.Rows(0).Cells(8).Value)
            Assert.Null(Import.DataGridView14.Rows(0).Cells(9).Value)
        Finally
            If Import IsNot Nothing Then Import.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

End Class
