''' <summary>
''' Trunk settings editor of one bank of the first scanner family. DynamicTBS_A names it
''' "RunTimeTrunkConfigBank N" for the zero-based bank N; the settings of Main.TBS(N) are shown
''' and changed in place.
''' </summary>
Public Class TrunkConfigBanks_A
    Inherits UserControl

    Private ReadOnly Grid As New PropertyGrid With {
        .Dock = DockStyle.Fill,
        .ToolbarVisible = False,
        .PropertySort = PropertySort.NoSort
    }

    Public Sub New()
        Controls.Add(Grid)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim Bank As Integer
        If Integer.TryParse(Name.Replace("RunTimeTrunkConfigBank", String.Empty).Trim, Bank) AndAlso
           Bank >= 0 AndAlso Bank < Main.TBS.Length Then
            Grid.SelectedObject = Main.TBS(Bank)
        End If
    End Sub

End Class
