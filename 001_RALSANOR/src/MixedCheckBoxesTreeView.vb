''' <summary>
''' Tree with check boxes in which checking a node checks or clears its whole branch, and a parent
''' is checked exactly when all its children are. A parent with only some children checked is
''' in the mixed state: it stays unchecked and its text is drawn on a highlight. With
''' DrawModeDisable set, the nodes are drawn the standard way.
''' </summary>
Public Class MixedCheckBoxesTreeView
    Inherits DMTreeView

    Private _Updating As Boolean

    Public Property DrawModeDisable As Boolean

    Protected Overrides Sub OnAfterCheck(ByVal e As TreeViewEventArgs)
        MyBase.OnAfterCheck(e)
        If _Updating Then Exit Sub
        _Updating = True
        Try
            SetBranch(e.Node, e.Node.Checked)
            Dim Parent As TreeNode = e.Node.Parent
            While Parent IsNot Nothing
                Dim All As Boolean = True
                For Each Child As TreeNode In Parent.Nodes
                    If Not Child.Checked Then All = False : Exit For
                Next
                If Parent.Checked <> All Then Parent.Checked = All
                Parent = Parent.Parent
            End While
        Finally
            _Updating = False
        End Try
        Invalidate()
    End Sub

    Private Sub SetBranch(ByVal Node As TreeNode, ByVal Checked As Boolean)
        For Each Child As TreeNode In Node.Nodes
            If Child.Checked <> Checked Then Child.Checked = Checked
            SetBranch(Child, Checked)
        Next
    End Sub

    ''' <summary>
    ''' True when some, but not all, nodes under Node are checked.
    ''' </summary>
    Public Function IsMixed(ByVal Node As TreeNode) As Boolean
        If Node.Checked OrElse Node.Nodes.Count = 0 Then Return False
        Return AnyChecked(Node)
    End Function

    Private Function AnyChecked(ByVal Node As TreeNode) As Boolean
        For Each Child As TreeNode In Node.Nodes
            If Child.Checked OrElse AnyChecked(Child) Then Return True
        Next
        Return False
    End Function

    Protected Overrides Sub OnDrawNode(ByVal e As DrawTreeNodeEventArgs)
        MyBase.OnDrawNode(e)
        If DrawModeDisable OrElse e.Node Is Nothing OrElse e.Bounds.IsEmpty Then
            e.DrawDefault = True
            Exit Sub
        End If
        Dim Selected As Boolean = (e.State And TreeNodeStates.Selected) <> 0
        Dim Back As Color = If(Selected, SystemColors.Highlight, If(IsMixed(e.Node), SystemColors.ControlLight, BackColor))
        Dim Fore As Color = If(Selected, SystemColors.HighlightText, If(e.Node.ForeColor.IsEmpty, ForeColor, e.Node.ForeColor))
        Using b As New SolidBrush(Back)
            e.Graphics.FillRectangle(b, e.Bounds)
        End Using
        TextRenderer.DrawText(e.Graphics, e.Node.Text, If(e.Node.NodeFont, Font), e.Bounds, Fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
    End Sub

End Class
