' Picks the visible bank grid from the selected tab, fills a combo box with the bank tab captions,
' and builds digital-code lookup tables, each a list of pairs holding a hex key and a display
' label. The table builders share no state and each returns a new list, so they can be called in
' any order.
Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    'Required by the Windows Form Designer

    Public Function GetDGV() As DataGridView
        If TabControlChannels.SelectedTab Is TabPageBank1 Then
            Return MyDataGridView_D_TP1
        ElseIf TabControlChannels.SelectedTab Is TabPageBank2 Then
            Return MyDataGridView_D_TP2
        ElseIf TabControlChannels.SelectedTab Is TabPageBank3 Then
            Return MyDataGridView_D_TP3
        ElseIf TabControlChannels.SelectedTab Is TabPageBank4 Then
            Return MyDataGridView_D_TP4
        ElseIf TabControlChannels.SelectedTab Is TabPageBank5 Then
            Return MyDataGridView_D_TP5
        ElseIf TabControlChannels.SelectedTab Is TabPageBank6 Then
            Return MyDataGridView_D_TP6
        ElseIf TabControlChannels.SelectedTab Is TabPageBank7 Then
            Return MyDataGridView_D_TP7
        ElseIf TabControlChannels.SelectedTab Is TabPageBank8 Then
            Return MyDataGridView_D_TP8
        ElseIf TabControlChannels.SelectedTab Is TabPageBank9 Then
            Return MyDataGridView_D_TP9
        ElseIf TabControlChannels.SelectedTab Is TabPageBank10 Then
            Return MyDataGridView_D_TP10
        ElseIf TabControlChannels.SelectedTab Is TabPageBank11 Then
            Return MyDataGridView_D_TP11
        End If
        ' Reached when no bank tab is selected, so callers must handle Nothing.
        Return Nothing
    End Function

    Public Sub PopulateComboBoxBanks(CB As DMComboBox)
        ' Captions come from the shared Main.DynDB_D form rather than this instance; if it is
        ' Nothing the combo keeps its old items.
        If Main.DynDB_D Is Nothing Then Exit Sub
        CB.Items.Clear()
        ' Index 0 means every bank, so index n maps to bank n.
        CB.Items.Add("All Banks")
        CB.Items.Add(Main.DynDB_D.TabPageBank1.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank2.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank3.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank4.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank5.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank6.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank7.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank8.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank9.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank10.Text)
        CB.Items.Add(Main.DynDB_D.TabPageBank11.Text)
    End Sub

    Public Function NAC_Codes_D() As List(Of String())
        Dim L As New List(Of String())
        For i As Integer = 0 To 4095
            ' The key uses "X1", which gives only as many hex digits as needed, while the label
            ' pads to three: i = 26 gives {"1A", "NAC 01A"}, and i = 4095 gives {"FFF", "NAC
            ' FFF"}.
            L.Add(New String() {i.ToString("X1"), "NAC " & i.ToString("X3")})
        Next
        Return L
    End Function

    Public Function CC_Codes_D() As List(Of String())
        Dim L As New List(Of String())
        For i As Integer = 0 To 15
            ' The key is the prefix "10" plus two hex digits: i = 11 gives {"100B", "Color Code
            ' 11"}.
            L.Add(New String() {"10" & Hex(i).PadLeft(2, "0"c), "Color Code " & i.ToString})
        Next
        Return L
    End Function

    Public Function RAN_Codes_D() As List(Of String())
        Dim L As New List(Of String())
        For i As Integer = 0 To 63
            ' The prefix is "20" here: i = 63 gives {"203F", "RAN 63"}.
            L.Add(New String() {"20" & Hex(i).PadLeft(2, "0"c), "RAN " & i.ToString})
        Next
        Return L
    End Function

    Public Function Area_Codes_D() As List(Of String())
        Dim L As New List(Of String())
        ' Only two area entries exist, with keys under the "30" prefix.
        L.Add(New String() {"3000", "Area 0"})
        L.Add(New String() {"3001", "Area 1"})
        Return L
    End Function

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block lets the base form dispose even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
