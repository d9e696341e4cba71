''' <summary>
''' Drop-down list whose items come from Params.Table, so Init must run before SetControl or
''' UpdateTextList, which both read Params. SetControl selects an entry by its Hpdb value, and
''' closing the drop-down writes the chosen row's Hpdb into the profile list.
''' </summary>
Public Class ComboBox_PF
    Inherits DMComboBox

    Public Params As Paramaters_ComboBox

    Public Sub Init(ByVal Parameters As Paramaters_ComboBox)
        Params = Parameters
        DropDownStyle = ComboBoxStyle.DropDownList
        Items.Clear()
        Items.AddRange(Params.Table.DispToArray)
        Text = Params.Table.FindByHpdb(Params.DefaultHpdb)
    End Sub

    Public WriteOnly Property SetControl() As String
        Set(ByVal value As String)
            ' Text changes only when the table finds the value; an unknown value leaves the
            ' current selection as it is.
            Dim TestStr As String = Params.Table.FindByHpdb(value)
            If Not String.IsNullOrEmpty(TestStr) Then
                Text = TestStr
            End If
        End Set
    End Property

    Public Sub UpdateTextList()

        ' SelectedIndex is used directly as a Table row index, so the items from DispToArray must
        ' keep the table's row order.
        Dim Hpdb As String = Params.Table(SelectedIndex)(0)
        If Not String.IsNullOrEmpty(Hpdb) Then
            General.FindReplaceInProfileList(Params.CommandTag, Params.HpdbIndex, Hpdb)
        End If

    End Sub

    Private Sub Me_DropDownClosed(sender As Object, e As EventArgs) Handles Me.DropDownClosed
        UpdateTextList()
    End Sub

End Class
