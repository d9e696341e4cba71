Option Compare Text

''' <summary>
''' The Favorite Options tab: the F-List record of the favorites list that the selected node
''' stands in. Its name is field 1, its file 2, Location Control 3, Monitor 4, the list's quick key
''' 5 and number tag 6, and the startup configuration keys 0 to 9 fields 7 to 16 ("On" or "Off").
''' </summary>
Partial Public Class DynamicDatabase_C

    Private FavoriteOptionsLoading As Boolean

    ''' <summary>The box of each field from 3: Location Control, Monitor, then Config Key 0 to 9 at 7 to 16.</summary>
    Private Function FavoriteOptionBoxes() As Dictionary(Of CheckBox, Integer)
        Dim Boxes As New Dictionary(Of CheckBox, Integer) From {{CheckBox_TP1_1, 3}, {CheckBox_TP1_12, 4}}
        For Key As Integer = 0 To 9
            Boxes.Add(CType(GroupBox_TP1_1.Controls("CheckBox_TP1_" & (Key + 2)), CheckBox), 7 + Key)
        Next
        Return Boxes
    End Function

    Private Sub FavoriteOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each Box As ComboBox In {ComboBox_TP1_1, ComboBox_TP1_2}
            Box.Items.Add("Off")
            For i As Integer = 0 To 99
                Box.Items.Add(i.ToString)
            Next
        Next
    End Sub

    ''' <summary>Shows the favorites list of the selected node; this writes nothing back.</summary>
    Private Sub FavoriteOptions_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView101.AfterSelect
        Dim List As TreeNode = SelectedFList()
        If List Is Nothing Then Exit Sub
        Dim f() As String = List.Tag.ToString.Split(vbTab(0))
        Dim Field As Func(Of Integer, String) = Function(i) If(i < f.Length, f(i), String.Empty)
        FavoriteOptionsLoading = True
        TextBox_TP1_1.Text = Field(1)
        Label_TP1_7.Text = Field(2)
        For Each Box As KeyValuePair(Of CheckBox, Integer) In FavoriteOptionBoxes()
            Box.Key.Checked = Field(Box.Value) = "On"
        Next
        ComboBox_TP1_1.SelectedItem = If(ComboBox_TP1_1.Items.Contains(Field(5)), Field(5), "Off")
        ComboBox_TP1_2.SelectedItem = If(ComboBox_TP1_2.Items.Contains(Field(6)), Field(6), "Off")
        FavoriteOptionsLoading = False
    End Sub

    ''' <summary>Puts Value in field Index of the selected favorites list.</summary>
    Private Sub SetFavoriteOption(ByVal Index As Integer, ByVal Value As String)
        Dim List As TreeNode = SelectedFList()
        If FavoriteOptionsLoading OrElse List Is Nothing Then Exit Sub
        Dim f As New List(Of String)(List.Tag.ToString.Split(vbTab(0)))
        Do While f.Count <= Index
            f.Add("Off")
        Loop
        f(Index) = Value
        List.Tag = String.Join(vbTab, f)
        List.Text = NewNode(List.Tag.ToString).Text
        UpdateCaption()
    End Sub

    Private Sub FavoriteOptionBox_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_TP1_1.CheckedChanged, CheckBox_TP1_2.CheckedChanged,
        CheckBox_TP1_3.CheckedChanged, CheckBox_TP1_4.CheckedChanged, CheckBox_TP1_5.CheckedChanged, CheckBox_TP1_6.CheckedChanged, CheckBox_TP1_7.CheckedChanged,
        CheckBox_TP1_8.CheckedChanged, CheckBox_TP1_9.CheckedChanged, CheckBox_TP1_10.CheckedChanged, CheckBox_TP1_11.CheckedChanged, CheckBox_TP1_12.CheckedChanged
        Dim Box As CheckBox = CType(sender, CheckBox)
        SetFavoriteOption(FavoriteOptionBoxes()(Box), If(Box.Checked, "On", "Off"))
    End Sub

    Private Sub ComboBox_TP1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_TP1_1.SelectedIndexChanged, ComboBox_TP1_2.SelectedIndexChanged
        Dim Box As ComboBox = CType(sender, ComboBox)
        If Box.SelectedItem IsNot Nothing Then SetFavoriteOption(If(Box Is ComboBox_TP1_1, 5, 6), Box.SelectedItem.ToString)
    End Sub

    ''' <summary>The list's name, no longer than MaxLength (Main.MaxTextLength) lets it be typed.</summary>
    Private Sub TextBox_TP1_1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBox_TP1_1.Validating
        SetFavoriteOption(1, TextBox_TP1_1.Text.Trim)
    End Sub

End Class
