''' <summary>
''' Trunk settings editor of one bank of the first scanner family. DynamicTBS_A names it
''' "RunTimeTrunkConfigBank N" for the zero-based bank N; each setting of Main.TBS(N) is a row
''' of the grid, and an edited value is written straight back to it.
''' </summary>
Public Class TrunkConfigBanks_A
    Inherits UserControl

    Private ReadOnly Grid As New DMDataGridView With {
        .Dock = DockStyle.Fill,
        .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False,
        .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    }
    Private _Bank As TBS_A

    Public Sub New()
        Grid.Columns.Add("Setting", "Setting")
        Grid.Columns.Add("Value", "Value")
        Grid.Columns("Setting").ReadOnly = True
        Controls.Add(Grid)
        AddHandler Grid.CellValueChanged, AddressOf Grid_CellValueChanged
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim Bank As Integer
        If Not Integer.TryParse(Name.Replace("RunTimeTrunkConfigBank", String.Empty).Trim, Bank) OrElse
           Bank < 0 OrElse Bank >= Main.TBS.Length Then Exit Sub
        _Bank = Main.TBS(Bank)
        For Each Field As Reflection.FieldInfo In GetType(TBS_A).GetFields()
            Dim Row As Integer = Grid.Rows.Add(Field.Name, Field.GetValue(_Bank))
            Grid.Rows(Row).Tag = Field
        Next
    End Sub

    Private Sub Grid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        If _Bank Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> 1 Then Exit Sub
        Dim Field As Reflection.FieldInfo = TryCast(Grid.Rows(e.RowIndex).Tag, Reflection.FieldInfo)
        If Field Is Nothing Then Exit Sub
        Dim Value As Object = Grid.Rows(e.RowIndex).Cells(1).Value
        Try
            Field.SetValue(_Bank, Convert.ChangeType(If(Value, String.Empty), Field.FieldType))
        Catch ex As FormatException
            ' A value the setting can't hold is put back to the stored one.
            Grid.Rows(e.RowIndex).Cells(1).Value = Field.GetValue(_Bank)
        End Try
    End Sub

End Class
