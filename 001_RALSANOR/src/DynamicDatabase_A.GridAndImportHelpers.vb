Option Compare Text

Partial Public Class DynamicDatabase_A

    ''' <summary>The modulations a class-1 channel can have, as the Mod. column lists them.</summary>
    Private Shared Function AddModeData() As String()
        Return {"AUTO", "AM", "FM", "NFM", "WFM"}
    End Function

    ''' <summary>
    ''' Adds the table row of every selected row of a grid to Indexes. Offset is the table row of
    ''' the grid's first row.
    ''' </summary>
    Private Sub GetSelectedRowsDataGrid(ByVal Indexes As ArrayList, ByVal Grid As DataGrid, ByVal Offset As Integer)
        If Grid.DataSource Is Nothing Then Exit Sub
        Dim cm As CurrencyManager = CType(Main.fMain.BindingContext(Grid.DataSource, Grid.DataMember), CurrencyManager)
        For i As Integer = 0 To cm.Count - 1
            If Grid.IsSelected(i) Then Indexes.Add(i + Offset)
        Next
    End Sub

    ''' <summary>
    ''' True when two talk group IDs name the same group: with Mode 1 the text is compared with
    ''' blanks and leading zeros dropped, so "0123" and "123" match.
    ''' </summary>
    Private Shared Function CompareTGID_A(ByVal TGID1 As String, ByVal TGID2 As String, ByVal Mode As Integer) As Boolean
        Dim Clean = Function(s As String) If(s, String.Empty).Replace(" ", String.Empty).TrimStart("0"c)
        If Mode = 1 Then Return Clean(TGID1) = Clean(TGID2) AndAlso Clean(TGID1) <> String.Empty
        Return TGID1 = TGID2
    End Function

    ''' <summary>
    ''' The band plan of the first site in an import's node list: the six frequency fields of its
    ''' SIF record (fields 10 to 15), with hyphens turned into commas as the system's plan is.
    ''' </summary>
    Private Shared Function ImportRRGetSiteBandPlan(ByVal NodeList As List(Of String)) As String
        For Each Line As String In NodeList
            Dim Parts() As String = Line.Split(","c)
            If Parts(0) = "SIF" AndAlso Parts.Length > 15 Then
                Return String.Join(",", Parts, 10, 6).Replace("-", ",")
            End If
        Next
        Return String.Empty
    End Function

End Class
