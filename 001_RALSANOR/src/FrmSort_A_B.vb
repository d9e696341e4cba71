Option Compare Text

''' <summary>
''' Sorts the open database. For the class-1 database it sorts the rows of the table on the
''' selected tab (channels, search banks or trunk list) between two positions by one column; the
''' position numbers stay and the contents move. For the DMA database it sorts the children of the
''' selected tree node (or the systems, when nothing is selected) by name.
''' </summary>
Public Class FrmSort_A_B

    Private _Table As DataTable

    Private Sub FrmSort_A_B_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ComboBox2.Items.AddRange(New String() {"Ascending", "Descending"})
        ComboBox2.SelectedIndex = 0
        If DynDB_B IsNot Nothing Then
            Text = "Sort - Database"
            ComboBox1.Items.Add("Name")
            Label3.Visible = False : Label4.Visible = False : TextBox1.Visible = False : TextBox2.Visible = False
        ElseIf DynDB_A IsNot Nothing Then
            With DynDB_A
                If .TabControl2.SelectedTab Is .TabPage23 Then
                    _Table = GDVSearch_A.Table
                ElseIf .TabControl2.SelectedTab Is .TabPage24 Then
                    _Table = GDVTrunkListBank_A.Table
                Else
                    _Table = GDVChannels_A.Table
                End If
            End With
            Text = "Sort - " & StrConv(_Table.TableName, VbStrConv.ProperCase)
            ' Column 0 is the position number, which is not sorted.
            For i As Integer = 1 To _Table.Columns.Count - 1
                ComboBox1.Items.Add(_Table.Columns(i).ColumnName)
            Next
            TextBox1.Text = "1"
            TextBox2.Text = _Table.Rows.Count.ToString
        End If
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>The window is opened with Show beside the database, so Close closes it here.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not DBOpen Then
            Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If
        Dim Descending As Boolean = ComboBox2.SelectedIndex = 1
        If DynDB_B IsNot Nothing Then
            Dim Nodes As TreeNodeCollection = If(DynDB_B.TreeView101.SelectedNode Is Nothing, DynDB_B.TreeView101.Nodes, DynDB_B.TreeView101.SelectedNode.Nodes)
            DynDB_B.SortNodes(Nodes, Descending)
            Exit Sub
        End If
        If _Table Is Nothing Then Exit Sub
        Dim First, Last As Integer
        If Not Integer.TryParse(TextBox1.Text, First) OrElse Not Integer.TryParse(TextBox2.Text, Last) OrElse
           First < 1 OrElse Last > _Table.Rows.Count OrElse First >= Last Then
            Message(Me, "Enter A Range From 1 To " & _Table.Rows.Count, False)
            Exit Sub
        End If
        Dim Column As String = ComboBox1.Text
        Dim Rows As New List(Of Object())
        For i As Integer = First - 1 To Last - 1
            Rows.Add(_Table.Rows(i).ItemArray)
        Next
        Dim Index As Integer = _Table.Columns(Column).Ordinal
        Dim Sorted As List(Of Object()) = Rows.OrderBy(Function(r) SortKey(r(Index))).ToList
        ' Empty entries go to the end in either order.
        If Descending Then Sorted = Rows.OrderByDescending(Function(r) SortKey(r(Index))).ToList
        Sorted = Sorted.Where(Function(r) Not IsEmpty(r(Index))).Concat(Sorted.Where(Function(r) IsEmpty(r(Index)))).ToList
        For i As Integer = 0 To Sorted.Count - 1
            Dim Values() As Object = Sorted(i)
            Values(0) = _Table.Rows(First - 1 + i)(0)
            _Table.Rows(First - 1 + i).ItemArray = Values
        Next
    End Sub

    Private Shared Function IsEmpty(Value As Object) As Boolean
        If Value Is Nothing OrElse IsDBNull(Value) Then Return True
        If TypeOf Value Is Decimal Then Return CDec(Value) = 0
        Return Value.ToString.Trim = String.Empty
    End Function

    Private Shared Function SortKey(Value As Object) As IComparable
        If Value Is Nothing OrElse IsDBNull(Value) Then Return String.Empty
        If TypeOf Value Is String Then Return Value.ToString.ToUpperInvariant
        Return CType(Value, IComparable)
    End Function

End Class
