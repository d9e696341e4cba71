Option Compare Text

''' <summary>
''' The System Quick Keys Status tab: boxes 00 to 99 show and set which system quick keys the
''' selected favorites list has on. They are kept in its F-List record after the ten startup
''' keys (fields 7 to 16), one "On" or "Off" field a key.
''' </summary>
Partial Public Class DynamicDatabase_C

    Private Const QuickKeyStatusField As Integer = 17
    Private QuickKeyStatusLoading As Boolean

    Private Function QuickKeyCheckBox(ByVal Key As Integer) As CheckBox
        Return CType(GroupBox_TP3_1.Controls("CheckBox_TP3_" & Key.ToString("00")), CheckBox)
    End Function

    ''' <summary>The favorites list that the selected node stands in.</summary>
    Private Function SelectedFList() As TreeNode
        Dim Node As TreeNode = TreeView101.SelectedNode
        Do While Node IsNot Nothing AndAlso Node.Parent IsNot Nothing
            Node = Node.Parent
        Loop
        Return Node
    End Function

    Private Sub QuickKeyStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For i As Integer = 0 To 99
            Dim Box As CheckBox = QuickKeyCheckBox(i)
            Box.Tag = i.ToString
            AddHandler Box.CheckedChanged, AddressOf CheckBox_TP3_CheckedChanged
            AddHandler Box.MouseHover, AddressOf CheckBox_TP3_MouseHover_Enter
            AddHandler Box.Enter, AddressOf CheckBox_TP3_MouseHover_Enter
            AddHandler Box.VisibleChanged, AddressOf CheckBox_TP3_VisibleChanged
        Next
    End Sub

    ''' <summary>A box that is shown takes dark mode's colours, as the other boxes of the form do.</summary>
    Private Sub CheckBox_TP3_VisibleChanged(sender As Object, e As EventArgs)
        Dim Box As CheckBox = CType(sender, CheckBox)
        If Not Box.Visible OrElse Not Main.IsDarkMode Then Exit Sub
        Box.BackColor = DMColors.Background
        Box.ForeColor = DMColors.Text
    End Sub

    ''' <summary>Loads the boxes from the favorites list of the selected node; this writes nothing back.</summary>
    Private Sub QuickKeyStatus_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView101.AfterSelect
        Dim List As TreeNode = SelectedFList()
        Dim f() As String = If(List Is Nothing, New String() {}, List.Tag.ToString.Split(vbTab(0)))
        QuickKeyStatusLoading = True
        For i As Integer = 0 To 99
            QuickKeyCheckBox(i).Checked = f.Length > QuickKeyStatusField + i AndAlso f(QuickKeyStatusField + i) = "On"
        Next
        QuickKeyStatusLoading = False
    End Sub

    ''' <summary>A box the user changes writes its key's field; box 07 (Tag "7") writes field 24.</summary>
    Private Sub CheckBox_TP3_CheckedChanged(sender As Object, e As EventArgs)
        Dim List As TreeNode = SelectedFList()
        If QuickKeyStatusLoading OrElse List Is Nothing Then Exit Sub
        Dim Box As CheckBox = CType(sender, CheckBox)
        Dim f As New List(Of String)(List.Tag.ToString.Split(vbTab(0)))
        Do While f.Count < QuickKeyStatusField + 100
            f.Add("Off")
        Loop
        f(QuickKeyStatusField + CInt(Box.Tag)) = If(Box.Checked, "On", "Off")
        List.Tag = String.Join(vbTab, f)
        UpdateCaption()
    End Sub

    ''' <summary>The systems of the favorites list whose quick key is the key of the box.</summary>
    Private Function SystemsWithQuickKey(ByVal Key As Integer) As List(Of String)
        Dim Names As New List(Of String)
        Dim List As TreeNode = SelectedFList()
        If List Is Nothing Then Return Names
        For Each Sys As TreeNode In List.Nodes
            Dim f() As String = Sys.Tag.ToString.Split(vbTab(0))
            Dim Index As Integer = If(f(0) = "Trunk", 12, 7)
            If f.Length > Index AndAlso IsNumericStr(f(Index)) AndAlso CInt(f(Index)) = Key Then Names.Add(Sys.Text)
        Next
        Return Names
    End Function

    Private Sub CheckBox_TP3_MouseHover_Enter(sender As Object, e As EventArgs)
        ListBox_TP3_1.Items.Clear()
        ListBox_TP3_1.Items.AddRange(SystemsWithQuickKey(CInt(CType(sender, CheckBox).Tag)).ToArray)
    End Sub

    Private Sub Button_TP3_2_Click(sender As Object, e As EventArgs) Handles Button_TP3_2.Click
        For i As Integer = 0 To 99
            QuickKeyCheckBox(i).Checked = True
        Next
    End Sub

    Private Sub Button_TP3_3_Click(sender As Object, e As EventArgs) Handles Button_TP3_3.Click
        For i As Integer = 0 To 99
            QuickKeyCheckBox(i).Checked = False
        Next
    End Sub

    ''' <summary>Checks the keys that a system of the favorites list is assigned to.</summary>
    Private Sub Button_TP3_1_Click(sender As Object, e As EventArgs) Handles Button_TP3_1.Click
        For i As Integer = 0 To 99
            If SystemsWithQuickKey(i).Count > 0 Then QuickKeyCheckBox(i).Checked = True
        Next
    End Sub

End Class
