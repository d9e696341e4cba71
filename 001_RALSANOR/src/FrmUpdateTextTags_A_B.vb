Option Compare Text

''' <summary>
''' Rewrites text tags of the open database in one step: upper, lower or proper case, or the
''' frequency as the tag of channels that have none. For the class-1 database it works on the
''' channel table between two channel numbers; for the DMA database, and for the favorites when
''' the favorites editor opens it, on every name in the tree below the selected node (the whole
''' tree when nothing is selected).
''' </summary>
Public Class FrmUpdateTextTags_A_B

    Private Sub FrmUpdateTextTags_A_B_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ComboBox1.Items.AddRange(New String() {"Upper Case", "Lower Case", "Proper Case", "Frequency For Empty Text Tags"})
        ComboBox1.SelectedIndex = 0
        If DynDB_B IsNot Nothing OrElse TypeOf Owner Is DynamicDatabase_C Then
            Label3.Visible = False : Label4.Visible = False : TextBox1.Visible = False : TextBox2.Visible = False
        ElseIf GDVChannels_A IsNot Nothing AndAlso GDVChannels_A.Table IsNot Nothing Then
            TextBox1.Text = "1"
            TextBox2.Text = GDVChannels_A.Table.Rows.Count.ToString
        End If
    End Sub

    ''' <summary>
    ''' The new tag for one entry, or Nothing to leave it. Tags are cut to the scanner's 16
    ''' characters.
    ''' </summary>
    Private Function NewTag(Tag As String, Frequency As String) As String
        Select Case ComboBox1.SelectedIndex
            Case 0 : Return Tag.ToUpper
            Case 1 : Return Tag.ToLower
            Case 2 : Return StrConv(Tag, VbStrConv.ProperCase)
            Case Else
                If Tag.Trim <> String.Empty OrElse Frequency = String.Empty Then Return Nothing
                Return Mid(Frequency, 1, 16)
        End Select
    End Function

    ''' <summary>The window is opened with Show beside the database, so Close closes it here.</summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not DBOpen Then
            Message(Me, DB_Fav_Msg1, False)
            Exit Sub
        End If
        Dim Count As Integer
        If TypeOf Owner Is DynamicDatabase_C Then
            Count = DynDB_C.UpdateNames(If(DynDB_C.TreeView101.SelectedNode Is Nothing, DynDB_C.TreeView101.Nodes, DynDB_C.TreeView101.SelectedNode.Nodes), AddressOf NewTag)
        ElseIf DynDB_B IsNot Nothing Then
            Dim Nodes As TreeNodeCollection = If(DynDB_B.TreeView101.SelectedNode Is Nothing, DynDB_B.TreeView101.Nodes, DynDB_B.TreeView101.SelectedNode.Nodes)
            Count = DynDB_B.UpdateNames(Nodes, AddressOf NewTag)
        Else
            Dim Table As DataTable = GDVChannels_A.Table
            Dim First, Last As Integer
            If Not Integer.TryParse(TextBox1.Text, First) OrElse Not Integer.TryParse(TextBox2.Text, Last) OrElse
               First < 1 OrElse Last > Table.Rows.Count OrElse First > Last Then
                Message(Me, "Enter A Range From 1 To " & Table.Rows.Count, False)
                Exit Sub
            End If
            For i As Integer = First - 1 To Last - 1
                Dim Row As DataRow = Table.Rows(i)
                Dim Frequency As String = If(CDec(Row("Frequency")) > 0, FormatFreq_A(Row("Frequency").ToString), String.Empty)
                Dim Value As String = NewTag(Row("Text Tag").ToString, Frequency)
                If Value IsNot Nothing AndAlso Not String.Equals(Value, Row("Text Tag").ToString, StringComparison.Ordinal) Then
                    Row("Text Tag") = Value
                    Count += 1
                End If
            Next
        End If
        Label2.Text = "Text Tags Updated: " & Count
    End Sub

End Class
