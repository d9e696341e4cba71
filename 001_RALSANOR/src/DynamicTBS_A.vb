''' <summary>
''' Rebuilds the selected tab page of TabControl4 whenever the selection changes: it disposes the
''' controls on every page, then adds one new TrunkConfigBanks_A control to the chosen page, while
''' resizing keeps the tab control sized to the form.
''' </summary>
Public Class DynamicTBS_A

    Private Sub DynamicTBS_1_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub DynamicTBS_A_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        TabControl4.Width = Me.Width - 8
        TabControl4.Height = Me.Height
    End Sub

    Private Sub TabControl4_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl4.Selected
        Updates()
    End Sub

    Sub Updates()

        'remove existing bank controls
        For Each ctl As Control In TabControl4.Controls
            ' The controls are copied out before clearing so they can be disposed without
            ' enumerating a collection that is changing; an empty page gives a zero-length array.
            Dim oldControls(ctl.Controls.Count - 1) As Control
            ctl.Controls.CopyTo(oldControls, 0)
            ctl.Controls.Clear()
            For Each oldCtl As Control In oldControls
                oldCtl.Dispose()
            Next
        Next

        'populate over the top
        Dim ucTrunkBank As New TrunkConfigBanks_A
        Dim RequestedBank As TabPage = TabControl4.SelectedTab

        ucTrunkBank.Size = New Size(716, 319)
        ucTrunkBank.Location = New Point(0, 0)
        ' The name ends in the zero-based tab index, so the second tab gives
        ' "RunTimeTrunkConfigBank 1".
        ucTrunkBank.Name = "RunTimeTrunkConfigBank " & TabControl4.SelectedIndex
        RequestedBank.Controls.Add(ucTrunkBank)


    End Sub

End Class
