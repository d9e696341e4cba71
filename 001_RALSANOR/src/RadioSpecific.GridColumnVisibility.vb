' Applies column visibility and header text to four grids on the main form, each from its own
' column list and hide mask. A column shows only if its scanner-type flag allows it and its bit is
' clear in that grid's mask.
Imports Newtonsoft.Json.Linq

Partial Module RadioSpecific

    Public Sub SetGridVisibles2()
        With Main.fMain
            For Each c As GridColumns In HistoryGridColumnsShow
                .DataGridView6.Columns(c.Name).Visible = c.ScannerTypeVisible
                ' The mask test runs only on columns the scanner type already allows, so the mask
                ' can hide columns but never show them. Count acts as a bit flag: with
                ' HistoryHideColumns = 6 and Count = 4, 6 And 4 = 4, so the column is hidden. With
                ' Count = 1 the result is 0 and it stays visible.
                If .DataGridView6.Columns(c.Name).Visible Then .DataGridView6.Columns(c.Name).Visible = CBool((HistoryHideColumns And c.Count) = 0)
                ' Header text is set whether or not the column ended up visible.
                .DataGridView6.Columns(c.Name).HeaderText = c.HeaderText
            Next
            For Each c As GridColumns In RecorderGridColumnsShow
                .DataGridView9.Columns(c.Name).Visible = c.ScannerTypeVisible
                If .DataGridView9.Columns(c.Name).Visible Then .DataGridView9.Columns(c.Name).Visible = CBool((RecorderHideColumns And c.Count) = 0)
                .DataGridView9.Columns(c.Name).HeaderText = c.HeaderText
            Next
            For Each c As GridColumns In UIDGridColumnsShow
                .DataGridView16.Columns(c.Name).Visible = c.ScannerTypeVisible
                If .DataGridView16.Columns(c.Name).Visible Then .DataGridView16.Columns(c.Name).Visible = CBool((UIDHideColumns And c.Count) = 0)
                .DataGridView16.Columns(c.Name).HeaderText = c.HeaderText
            Next
            For Each c As GridColumns In FTOGridColumnsShow
                .DataGridView17.Columns(c.Name).Visible = c.ScannerTypeVisible
                If .DataGridView17.Columns(c.Name).Visible Then .DataGridView17.Columns(c.Name).Visible = CBool((FTOHideColumns And c.Count) = 0)
                .DataGridView17.Columns(c.Name).HeaderText = c.HeaderText
            Next
        End With
    End Sub

End Module
