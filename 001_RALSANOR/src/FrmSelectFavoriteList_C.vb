' Lists the top-level node names of another form's tree view, selecting the first, and lets a
' check box disable that list.
Partial Public Class FrmSelectFavoriteList_C

    Private Sub FrmSelectFavoriteList_C_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Common_PS_RF.SetFormIcon(Me)

        Cursor = Cursors.WaitCursor

        For Each tn As TreeNode In Main.DynDB_C.TreeView101.Nodes
            ' Each name carries its node's hash code as text.
            ListBox1.Items.Add(New MyList(tn.Text, tn.GetHashCode.ToString))
        Next

        Cursor = Cursors.Arrow

        ' An empty tree leaves nothing selected.
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0

    End Sub

    Private Sub CheckBox1_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckStateChanged

        ListBox1.Enabled = Not CheckBox1.Checked

    End Sub

End Class
