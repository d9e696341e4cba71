' Buttons on this form run a recursive walk over TreeView1 that checks or unchecks nodes, either
' all of them or only those whose Tag starts with given prefixes. After any prefix-based change,
' CheckSystemLevel recomputes the check state of the top-level nodes from their direct children,
' so the walk must run first. The full-tree check, uncheck, expand and collapse actions show a
' wait cursor on both this form and fMain for their duration. Disposing the form also disposes rr
' when it exists.
Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

#Region "TreeView"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' Type 0 sets every tagged node at every depth to CheckAll, so passing False unchecks the
        ' whole tree.
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, 0, False, False, False)
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, 0, True, False, False)
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Type 1 with CheckSites False unchecks only nodes tagged SIF or TFQ. The top level is
        ' then rebuilt from its children.
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, 1, False, False, False)
        CheckSystemLevel(TreeView1.Nodes)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Type 1 with CheckSites True checks the SIF and TFQ nodes and leaves all other nodes as
        ' they were.
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, 1, False, True, False)
        CheckSystemLevel(TreeView1.Nodes)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, 2, False, False, False)
        CheckSystemLevel(TreeView1.Nodes)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Type 2 with CheckTalkgroups True checks the GIN and TIN nodes. Button6 passes False to
        ' clear them.
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, 2, False, False, True)
        CheckSystemLevel(TreeView1.Nodes)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' BeginUpdate stops repainting while every node expands, and EnsureVisible then scrolls
        ' the selected node back into view.
        TreeView1.BeginUpdate()
        TreeView1.ExpandAll()
        If TreeView1.IsSelectedNodes Then TreeView1.SelectedNode.EnsureVisible()
        TreeView1.EndUpdate()
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        TreeView1.CollapseAll()
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Only the flag that matches Type is read, and any Type other than 0, 1 or 2 changes nothing.
    ''' An untagged node keeps its state, but its children are still visited. Example: Type 1 with
    ''' CheckSites True checks a node tagged "SIF12" and leaves "GIN3" as it was.
    ''' </summary>
    Private Sub EnumerateTreeViewCheckUncheck(nodecollection As TreeNodeCollection, Type As Integer, CheckAll As Boolean, CheckSites As Boolean, CheckTalkgroups As Boolean)
        For Each tn As TreeNode In nodecollection

            If tn.Tag IsNot Nothing Then
                Select Case Type
                    Case 0 : tn.Checked = CheckAll
                    Case 1 : If tn.Tag.ToString.StartsWith("SIF") OrElse tn.Tag.ToString.StartsWith("TFQ") Then tn.Checked = CheckSites
                    Case 2 : If tn.Tag.ToString.StartsWith("GIN") OrElse tn.Tag.ToString.StartsWith("TIN") Then tn.Checked = CheckTalkgroups
                End Select
            End If

            If tn.Nodes.Count > 0 Then EnumerateTreeViewCheckUncheck(tn.Nodes, Type, CheckAll, CheckSites, CheckTalkgroups)
        Next tn
    End Sub

    ''' <summary>
    ''' Only the collection passed in is walked, with no recursion. Each node ends up checked if at
    ''' least one direct child is checked, so a node with no children is always unchecked and
    ''' grandchildren are ignored.
    ''' </summary>
    Private Sub CheckSystemLevel(nodecollection As TreeNodeCollection)
        For Each tn As TreeNode In nodecollection

            Dim chk As Boolean = False
            For Each t As TreeNode In tn.Nodes
                If t.Checked Then
                    chk = True
                    Exit For
                End If
            Next
            tn.Checked = chk

        Next tn
    End Sub

#End Region

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        TextBox101.Text = String.Empty
    End Sub

    Private Sub FrmImportRR_Disposed(sender As System.Object, e As System.EventArgs) Handles Me.Disposed
        If rr IsNot Nothing Then rr.Dispose()
    End Sub

End Class
