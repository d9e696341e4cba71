' Lets the user choose systems, sites and channels from a three-level checkbox tree and import the
' checked ones into DynDB_B. The file also holds helpers that read comma-separated lines and a
' legacy XML file. User check changes cascade down to children and up to parents, so checking a
' leaf also checks its ancestors. Button509 copies only the checked branch into a fresh
' MyTreeView_B, checks the site count, reshapes the copy for the radio type and hands it to
' DynDB_B.Import. The line parsers scan an ArrayList forward from a given index until the next SIN
' line and fill ByRef outputs. Option Compare Text makes string =, <> and Select Case comparisons
' in this file case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports System.Text

Partial Public Class FrmImportTree_B
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Written only by TreeView101_MouseDown.
    ''' </summary>
    Private LastSelectedNodeHash As Integer
    ''' <summary>
    ''' Its click handler, Button509_Click, starts the import.
    ''' </summary>
    Public WithEvents Button509 As System.Windows.Forms.Button
    ''' <summary>
    ''' Source tree whose checkboxes decide what is imported; its MouseDown and AfterCheck handlers
    ''' are below.
    ''' </summary>
    Public WithEvents TreeView101 As MyTreeView_B

#Region " Sentinel Import Code "

    ''' <summary>
    ''' Maps a numeric distance string to a range bucket. Select Case takes the first matching Case,
    ''' so a boundary value falls into the lower bucket: 0.5 gives "50", 1 gives "100" and 10 gives
    ''' "1000". Non-numeric input gives "1000". Negative values and anything above 30 match no range
    ''' and give "5000".
    ''' </summary>
    Private Shared Function Import_SentinelGetRange(ByVal InStr As String) As String
        If General.IsNumericStr(InStr) = False Then Return "1000"
        Dim InVal As Single = CSng(InStr)
        Select Case InVal
            Case 0 To 0.5
                Return "50"
            Case 0.5 To 1
                Return "100"
            Case 1 To 3
                Return "300"
            Case 3 To 5
                Return "500"
            Case 5 To 10
                Return "1000"
            Case 10 To 20
                Return "2000"
            Case 20 To 30
                Return "3000"
            Case Else
                Return "5000"
        End Select
    End Function

    ''' <summary>
    ''' Finds the first POINT line after index i, stopping at the next SIN line, and copies its GPS
    ''' fields into the ByRef outputs. Latitude, longitude and GPS enable get fixed defaults first,
    ''' so they come back unchanged when no POINT line is found. Range gets a per-model default; for
    ''' models named in neither Case it keeps the caller's value.
    ''' </summary>
    Private Sub Import_UASD_GetGPSData(ByVal i As Integer, ByVal arrlist As ArrayList, ByRef Latitude As String, ByRef Longitude As String, ByRef Range As String, ByRef GpsEnable As String)
        Dim strary() As String = Nothing

        Latitude = "00000000N"
        Longitude = "000000000W"
        GpsEnable = "0" 'Off

        Select Case _RadioType
            Case RadioType.BCT15, RadioType.BR330T, RadioType.BCD396T, RadioType.BCD996T
                Range = "1000"
            Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, _
                RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                Range = "20"
        End Select

        ' The extra check exits once x reaches Count, so lines i+1 through Count-1 are read. An i
        ' at or past the last index reads nothing.
        For x As Integer = i + 1 To arrlist.Count
            If (x + 1) > arrlist.Count Then Exit For

            strary = CStr(arrlist(x)).Split(","c)

            ' A SIN line starts the next entry, so the search never reads another entry's data.
            If strary(0).ToUpper = "SIN" Then Exit For

            If strary(0).ToUpper = "POINT" Then
                ' Field 1 ON or OFF becomes "1" or "0". Fields 3 and 4 are read without a length
                ' check, so a POINT line needs at least five fields; field 5 is optional.
                If strary(1) <> String.Empty Then GpsEnable = strary(1).ToUpper.Replace("OFF", "0").Replace("ON", "1")

                If strary(3) <> String.Empty Then Latitude = strary(3)
                If strary(4) <> String.Empty Then Longitude = strary(4)
                Select Case _RadioType
                    Case RadioType.BCT15, RadioType.BR330T, RadioType.BCD396T, RadioType.BCD996T 'Miles
                        If strary.Length > 5 AndAlso strary(5) <> String.Empty Then Range = strary(5)
                    Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, _
                                RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2 'Miles
                        If strary.Length > 5 AndAlso strary(5) <> String.Empty AndAlso General.IsNumericStr(strary(5)) = True Then
                            ' For example, a field of "250" becomes 250 / 50 = "5". A non-numeric
                            ' field leaves the "20" set above.
                            Range = CStr(CSng(strary(5)) / 50) 'Miles, .2 miles increments
                        End If
                End Select

                ' Only the first POINT line is used.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the first FLEET-MAP line after index i, stopping at SIN. For CUSTOM, fields 2 to 9
    ''' become one hex-digit string. A numeric field 1 is returned as custom instead. Otherwise the
    ''' defaults "16" and "00000000" stay.
    ''' </summary>
    Private Sub Import_UASD_GetFleetmap(ByVal i As Integer, ByVal arrlist As ArrayList, ByRef custom As String, ByRef fleetmap As String)
        Dim strary() As String = Nothing
        custom = "16"
        fleetmap = "00000000"

        For x As Integer = i + 1 To arrlist.Count
            If (x + 1) > arrlist.Count Then Exit For

            strary = CStr(arrlist(x)).Split(","c)

            If strary(0).ToUpper = "SIN" Then Exit For

            If strary(0).ToUpper = "FLEET-MAP" Then
                ' Each of the eight fields has 10 to 15 replaced by A to F. For example, fields
                ' "2","10","15","0",... give "2AF0...". A custom line therefore needs ten fields.
                If strary(1).ToUpper = "CUSTOM" Then
                    'D,C,B,A CHANNEL ORDER
                    fleetmap = strary(2).Replace("10", "A").Replace("11", "B").Replace("12", "C").Replace("13", "D").Replace("14", "E").Replace("15", "F") & _
                               strary(3).Replace("10", "A").Replace("11", "B").Replace("12", "C").Replace("13", "D").Replace("14", "E").Replace("15", "F") & _
                               strary(4).Replace("10", "A").Replace("11", "B").Replace("12", "C").Replace("13", "D").Replace("14", "E").Replace("15", "F") & _
                               strary(5).Replace("10", "A").Replace("11", "B").Replace("12", "C").Replace("13", "D").Replace("14", "E").Replace("15", "F") & _
                               strary(6).Replace("10", "A").Replace("11", "B").Replace("12", "C").Replace("13", "D").Replace("14", "E").Replace("15", "F") & _
                               strary(7).Replace("10", "A").Replace("11", "B").Replace("12", "C").Replace("13", "D").Replace("14", "E").Replace("15", "F") & _
                               strary(8).Replace("10", "A").Replace("11", "B").Replace("12", "C").Replace("13", "D").Replace("14", "E").Replace("15", "F") & _
                               strary(9).Replace("10", "A").Replace("11", "B").Replace("12", "C").Replace("13", "D").Replace("14", "E").Replace("15", "F")
                ElseIf General.IsNumericStr(strary(1)) = True Then
                    custom = strary(1)
                End If

                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the three base/step/offset triples from the first BAND-PLAN line after index i,
    ''' stopping at SIN. Only blank offsets get defaults: "380" for the first and "0" for the
    ''' others. Base and step values are copied as read. If no line is found, every output keeps the
    ''' caller's value. The line must have at least ten fields.
    ''' </summary>
    Private Sub Import_UASD_GetBandPlan(ByVal i As Integer, ByVal arrlist As ArrayList, _
                                ByRef bf1 As String, ByRef step1 As String, ByRef offset1 As String, _
                                ByRef bf2 As String, ByRef step2 As String, ByRef offset2 As String, _
                                ByRef bf3 As String, ByRef step3 As String, ByRef offset3 As String)
        Dim strary() As String = Nothing

        For x As Integer = i + 1 To arrlist.Count
            If (x + 1) > arrlist.Count Then Exit For

            strary = CStr(arrlist(x)).Split(","c)

            If strary(0).ToUpper = "SIN" Then Exit For

            If strary(0).ToUpper = "BAND-PLAN" Then
                bf1 = strary(1)
                step1 = strary(2)
                offset1 = strary(3)
                bf2 = strary(4)
                step2 = strary(5)
                offset2 = strary(6)
                bf3 = strary(7)
                step3 = strary(8)
                offset3 = strary(9)

                ' Trim makes an offset of only spaces count as blank too.
                If offset1.Trim = String.Empty Then offset1 = "380"
                If offset2.Trim = String.Empty Then offset2 = "0"
                If offset3.Trim = String.Empty Then offset3 = "0"

                Exit For
            End If
        Next
    End Sub

#End Region

#Region " Manual Import to TreeView Control Code "

    ''' <summary>
    ''' Builds a DataSet named MAIN with CHANNELS, SCAN BANKS, SEARCH BANKS and TRUNK LIST tables,
    ''' then loads the file's &lt;MAIN&gt; section into it. Each table is keyed on its first integer
    ''' column, so a repeated number cannot form two rows. The tables exist before ReadXml, so the
    ''' read fills these typed columns.
    ''' </summary>
    Private Sub Import_Non_DMA(ByVal FileName As String)
        Dim MainSB As New StringBuilder
        Dim TableSB As New StringBuilder

        Dim TableType As Integer

        Dim ds As DataSet = Nothing
        ds = New DataSet()
        ds.DataSetName = "MAIN"

        Dim dvChannels As New DataView()
        Dim dvScanBanks As New DataView()
        Dim dvSearchBanks As New DataView()
        Dim dvListItems As New DataView()

        Dim CHANNELSTable As New DataTable("CHANNELS")
        Dim Column1 As New DataColumn("Channel", System.Type.GetType("System.Int32"))
        Dim Column2 As New DataColumn("Frequency", System.Type.GetType("System.Decimal"))
        Dim Column3 As New DataColumn("Tone", System.Type.GetType("System.String"))
        Dim Column4 As New DataColumn("Text Tag", System.Type.GetType("System.String"))
        Dim Column5 As New DataColumn("Att", System.Type.GetType("System.Boolean"))
        Dim Column6 As New DataColumn("LO", System.Type.GetType("System.Boolean"))
        Dim Column7 As New DataColumn("Beep", System.Type.GetType("System.Boolean"))
        Dim Column8 As New DataColumn("Record", System.Type.GetType("System.Boolean"))
        Dim Column11 As New DataColumn("Trunk", System.Type.GetType("System.Boolean"))
        Dim Column14 As New DataColumn("Pri", System.Type.GetType("System.Boolean"))
        Dim Column15 As New DataColumn("Delay", GetType(String))
        Dim Column16 As New DataColumn("Mode", System.Type.GetType("System.String"))
        Dim Column17 As New DataColumn("Steps", System.Type.GetType("System.String"))

        ' DataTable.PrimaryKey takes an array of columns, hence the one-element array.
        Dim pk1(0) As DataColumn

        CHANNELSTable.Columns.Add(Column1)
        CHANNELSTable.Columns.Add(Column2)
        CHANNELSTable.Columns.Add(Column3)
        CHANNELSTable.Columns.Add(Column4)
        CHANNELSTable.Columns.Add(Column5)
        CHANNELSTable.Columns.Add(Column6)
        CHANNELSTable.Columns.Add(Column7)
        CHANNELSTable.Columns.Add(Column8)
        CHANNELSTable.Columns.Add(Column11)
        CHANNELSTable.Columns.Add(Column14)
        CHANNELSTable.Columns.Add(Column15)
        CHANNELSTable.Columns.Add(Column16)
        CHANNELSTable.Columns.Add(Column17)

        pk1(0) = Column1
        CHANNELSTable.PrimaryKey = pk1

        ds.Tables.Add(CHANNELSTable)

        dvChannels.Table = CHANNELSTable
        ' AllowNew False stops a bound control from adding rows through the view.
        dvChannels.AllowNew = False

        Dim ScanTable As New DataTable("SCAN BANKS")
        Dim Column101 As New DataColumn("Bank", System.Type.GetType("System.Int32"))
        Dim Column102 As New DataColumn("Text Tag", System.Type.GetType("System.String"))

        Dim pk2(0) As DataColumn

        ScanTable.Columns.Add(Column101)
        ScanTable.Columns.Add(Column102)

        pk2(0) = Column101
        ScanTable.PrimaryKey = pk2

        ds.Tables.Add(ScanTable)

        dvScanBanks.Table = ScanTable
        dvScanBanks.AllowNew = False

        Dim SearchTable As New DataTable("SEARCH BANKS")
        Dim Column201 As New DataColumn("Bank", System.Type.GetType("System.Int32"))
        Dim Column202 As New DataColumn("Lower Limit Freq", System.Type.GetType("System.Decimal"))
        Dim Column203 As New DataColumn("Upper Limit Freq", System.Type.GetType("System.Decimal"))
        Dim Column204 As New DataColumn("Text Tag", System.Type.GetType("System.String"))
        Dim Column205 As New DataColumn("Mode", System.Type.GetType("System.String"))
        '225i
        Dim Column206 As New DataColumn("Steps", System.Type.GetType("System.String"))
        'End 225i
        Dim pk3(0) As DataColumn

        SearchTable.Columns.Add(Column201)
        SearchTable.Columns.Add(Column202)
        SearchTable.Columns.Add(Column203)
        SearchTable.Columns.Add(Column204)
        SearchTable.Columns.Add(Column205)
        '225i
        SearchTable.Columns.Add(Column206)
        'End 225i
        pk3(0) = Column201
        SearchTable.PrimaryKey = pk3

        ds.Tables.Add(SearchTable)

        dvSearchBanks.Table = SearchTable
        dvSearchBanks.AllowNew = False

        Dim TrunkListTable As New DataTable("TRUNK LIST")
        Dim Column301 As New DataColumn("List Item", System.Type.GetType("System.Int32"))
        Dim Column302 As New DataColumn("Talk Group ID", System.Type.GetType("System.String"))
        Dim Column303 As New DataColumn("Text Tag", System.Type.GetType("System.String"))
        Dim Column304 As New DataColumn("Beep", System.Type.GetType("System.Boolean"))
        Dim Column307 As New DataColumn("Record", System.Type.GetType("System.Boolean"))
        Dim Column341 As New DataColumn("List Text Tag", System.Type.GetType("System.String"))

        Dim pk4(0) As DataColumn

        TrunkListTable.Columns.Add(Column301)
        TrunkListTable.Columns.Add(Column302)
        TrunkListTable.Columns.Add(Column303)
        TrunkListTable.Columns.Add(Column304)
        TrunkListTable.Columns.Add(Column307)
        TrunkListTable.Columns.Add(Column341)

        pk4(0) = Column301
        TrunkListTable.PrimaryKey = pk4

        ds.Tables.Add(TrunkListTable)

        dvListItems.Table = TrunkListTable
        dvListItems.AllowNew = False

        Try
            Using sr As New StreamReader(FileName)
                Dim Line As String
                Do
                    Line = sr.ReadLine()
                    If Line IsNot Nothing Then
                        ' Marker lines switch which buffer receives the lines that follow. The
                        ' test below runs after the switch, so each marker line lands in its own
                        ' section. Lines before the first marker are dropped because TableType
                        ' starts at 0. Under Option Compare Text, "<main>" also matches.
                        Select Case Line
                            Case "<MAIN>"
                                TableType = 1
                            Case "<TBS>"
                                TableType = 2
                        End Select

                        If TableType = 1 Then
                            ' _x0020_ is the XML encoding of a space in DataSet element names, so
                            ' this rename maps the TRUNK LIST BANKS element onto the TRUNK LIST
                            ' table defined above.
                            MainSB.Append(Line.Replace("TRUNK_x0020_LIST_x0020_BANKS", "TRUNK_x0020_LIST") & vbCrLf)
                        ElseIf TableType = 2 Then
                            TableSB.Append(Line & vbCrLf)
                        End If
                    End If

                Loop Until Line Is Nothing
            End Using

            ' InferSchema adds any tables or columns found in the XML beyond those defined above.
            ds.ReadXml(New StringReader(MainSB.ToString), XmlReadMode.InferSchema)
            ' The file is accepted only if the names are intact and both bank tables hold exactly
            ' ten rows. For example, a file with nine scan banks shows the message and returns
            ' before AcceptChanges.
            If UCase(ds.DataSetName) <> "MAIN" OrElse _
                UCase(dvChannels.Table.TableName) <> "CHANNELS" OrElse _
                UCase(dvScanBanks.Table.TableName) <> "SCAN BANKS" OrElse _
                UCase(dvSearchBanks.Table.TableName) <> "SEARCH BANKS" OrElse _
                dvScanBanks.Table.Rows.Count <> 10 OrElse dvSearchBanks.Table.Rows.Count <> 10 Then
                General.Message(Me, "Error Retriving Data From:" & vbCr & vbCr & FileName & vbCr & vbCr & "File Must Be Imported Using The Database -> Import Menu.")
                Exit Sub
            End If
            ' Marks the loaded rows as unchanged.
            ds.AcceptChanges()

        Catch xmlex As System.Xml.XmlException
            General.Message(Me, "Error Retriving Data From:" & vbCr & vbCr & FileName & vbCr & vbCr & xmlex.Message)
        Catch ex As Exception
            General.Message(Me, "Error Retriving Data From:" & vbCr & vbCr & FileName & vbCr & vbCr & ex.Message)
        End Try
    End Sub

#End Region

#Region " Manual TreeView Code"

    Private Sub TreeView101_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView101.MouseDown
        ' GetNodeAt returns Nothing when the click lands on empty space, and then the click is
        ' ignored.
        Dim tn As TreeNode = TreeView101.GetNodeAt(e.X, e.Y)

        If Not tn Is Nothing Then
            ' Selection only changes for clicks no more than 14 pixels left of the node text, not
            ' further left in the indent. LastSelectedNodeHash holds the hash of the last node
            ' selected, so a second click on the same node does not set SelectedNode again.
            If e.X > (tn.Bounds.X - 14) Then
                If LastSelectedNodeHash <> tn.GetHashCode Then TreeView101.SelectedNode = tn
                LastSelectedNodeHash = tn.GetHashCode
            End If
        End If
    End Sub

    Private Sub TreeView101_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView101.AfterCheck
        ' Only user actions cascade. The Checked changes made inside Check_Uncheck_Nodes raise
        ' AfterCheck again with TreeViewAction.Unknown, so this filter stops them from recursing.
        If e.Action = TreeViewAction.ByKeyboard OrElse e.Action = TreeViewAction.ByMouse Then
            Check_Uncheck_Nodes(e.Node)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the three-level tree consistent after a user check. Level 0 pushes its state to all
    ''' children and grandchildren. Level 1 pushes its state to its children and, when checked,
    ''' checks its parent. Level 2, when checked, checks its parent and grandparent. Unchecking a
    ''' child never unchecks an ancestor, so a parent can stay checked with no checked children.
    ''' </summary>
    Private Sub Check_Uncheck_Nodes(ByVal TreeNode1 As TreeNode)
        Dim tvn As TreeNode

        Select Case TreeNode1.Level
            Case 0
                For Each tvn In TreeNode1.Nodes
                    tvn.Checked = TreeNode1.Checked
                    For Each tvn2 As TreeNode In tvn.Nodes
                        ' tvn.Checked was set on the line above, so grandchildren receive the
                        ' level-0 state.
                        tvn2.Checked = tvn.Checked
                    Next
                Next
            Case 1
                For Each tvn In TreeNode1.Nodes
                    tvn.Checked = TreeNode1.Checked
                Next

                If TreeNode1.Checked = True Then TreeNode1.Parent.Checked = True
            Case 2
                If TreeNode1.Checked = True Then
                    TreeNode1.Parent.Checked = True
                    TreeNode1.Parent.Parent.Checked = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Checks every node. DoEvents lets the wait cursor paint before the walk starts. The empty
    ''' Catch lets both cursors be restored even if the walk throws.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        Application.DoEvents()
        Try
            General.EnumerateTreeViewCheckUncheck(TreeView101.Nodes, True)
        Catch ex As Exception

        End Try
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Unchecks every node, with the same cursor handling as Button9_Click.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        Application.DoEvents()
        Try
            General.EnumerateTreeViewCheckUncheck(TreeView101.Nodes, False)
        Catch ex As Exception

        End Try
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Expands the whole tree between BeginUpdate and EndUpdate so it redraws once, then scrolls
    ''' the selected node back into view. IsSelectedNodes is tested before SelectedNode is used. An
    ''' empty tree does nothing.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        If TreeView101.Nodes.Count > 0 Then
            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            TreeView101.BeginUpdate()
            TreeView101.ExpandAll()
            If TreeView101.IsSelectedNodes Then TreeView101.SelectedNode.EnsureVisible()
            TreeView101.EndUpdate()

            fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Collapses every node. An empty tree leaves the cursors untouched.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        If TreeView101.Nodes.Count > 0 Then
            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            TreeView101.CollapseAll()

            fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

#End Region

#Region " DynamicDB TreeView Code"

    ''' <summary>
    ''' Imports the checked part of TreeView101. Checked nodes are copied into a separate
    ''' MyTreeView_B, so the reshaping below changes only the copy. If nothing is checked, or a
    ''' single-site scanner has more than one site, it stops with a message. Otherwise the copy is
    ''' adjusted for the radio type, passed to DynDB_B.Import, and every source node is unchecked.
    ''' Nothing happens when DynDB_B is Nothing.
    ''' </summary>
    Private Sub Button509_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button509.Click
        Try
            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            Button509.Enabled = False

            If Not DynDB_B Is Nothing Then
                Dim ImportTreeView As New MyTreeView_B

                Dim bln As Boolean
                Dim sitecount As Integer

                TreeView101.ClearSelectedNodes()
                EnumerateTreeViewImportAdd(TreeView101.Nodes, ImportTreeView.Nodes, bln, sitecount)
                ' The early exits reset the button and cursors themselves. Finally repeats the
                ' reset, because Exit Sub inside Try still runs Finally.
                If bln = False Then
                    General.Message(Me, "Nothing Is Selected" & vbCr & vbCr & "Select Items To Import")
                    Button509.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                ElseIf ScannerSingleSiteDMA = True AndAlso sitecount > 1 Then
                    General.Message(Me, "Multiple Sites Selected For a Single Site Scanner" & vbCr & vbCr & "Select Only One Site And Try Again")
                    Button509.Enabled = True
                    fMain.Cursor = Cursors.Arrow
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                Else
                    ' For BR330T and BCD396T, site data is folded into each system. Other models
                    ' only get the LTR site added, and only when the form's Tag is "4".
                    Select Case _RadioType
                        Case RadioType.BR330T, RadioType.BCD396T
                            Convert_SentinelToSingleSite(ImportTreeView.Nodes)
                        Case Else
                            If CStr(Me.Tag) = "4" Then SentinelAddLTRSite(ImportTreeView.Nodes)
                    End Select
                    DynDB_B.Import(2, Nothing, ImportTreeView.Nodes, Nothing, String.Empty, String.Empty)
                    General.EnumerateTreeViewCheckUncheck(TreeView101.Nodes, False)
                End If
            End If
        Catch ex As Exception
            General.Message(Me, "Import Failed" & vbCr & vbCr & ex.Message)
        Finally
            Button509.Enabled = True
            fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Copies checked nodes at three levels from InNodes to OutNodes. Clone copies the whole
    ''' subtree, so each clone's Nodes are cleared and only checked children are added back. A
    ''' checked child under an unchecked parent is skipped. checked becomes True when any top-level
    ''' node is checked.
    ''' </summary>
    Private Sub EnumerateTreeViewImportAdd(ByVal InNodes As TreeNodeCollection, ByVal OutNodes As TreeNodeCollection, ByRef checked As Boolean, ByRef sitecount As Integer)
        Dim gstrary() As String
        Dim sstrary() As String
        For Each pnode As TreeNode In InNodes
            If pnode.Checked = True Then
                ' sitecount restarts at each checked system until it reaches 2, after which it
                ' keeps growing. The result exceeds 1 only if one system has two or more counted
                ' children. For example, systems A then B with one site each end at 1, while A
                ' with two sites ends at 2 whatever follows.
                If pnode.Level = 0 AndAlso sitecount < 2 Then sitecount = 0
                gstrary = CStr(pnode.Tag).Trim.Split(","c)
                checked = True
                Dim gcn As New TreeNode
                gcn = DirectCast(pnode.Clone, TreeNode)
                gcn.Nodes.Clear()
                OutNodes.Add(gcn)
                For Each cnode As TreeNode In pnode.Nodes
                    If cnode.Checked = True Then
                        sstrary = CStr(cnode.Tag).Trim.Split(","c)
                        ' Multi-site scanners count SIF children. Single-site scanners skip CNV
                        ' and RACE systems and count SIF children plus GIN children whose field 2
                        ' is "C".
                        Select Case ScannerSingleSiteDMA
                            Case False
                                If sstrary(0) = "SIF" Then sitecount += 1
                            Case True
                                Select Case gstrary(2)
                                    Case "CNV", "RACE"
                                    Case Else
                                        If (sstrary(0) = "GIN" AndAlso sstrary(2) = "C") OrElse sstrary(0) = "SIF" Then sitecount += 1
                                End Select
                        End Select
                        Dim scn As New TreeNode
                        scn = DirectCast(cnode.Clone, TreeNode)
                        scn.Nodes.Clear()
                        gcn.Nodes.Add(scn)
                        For Each chnode As TreeNode In cnode.Nodes
                            If chnode.Checked = True Then
                                Dim ch As New TreeNode
                                ch = DirectCast(chnode.Clone, TreeNode)
                                ch.Nodes.Clear()
                                scn.Nodes.Add(ch)
                            End If
                        Next
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub Button14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button14.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' For each system node, folds the data of its SIF child into the system tag and turns that
    ''' child into a GIN node of type "C", named after the site's field 3. A tag is a comma list
    ''' with an optional second line after CRLF; the site's second line is carried over to the
    ''' system tag. A system with no SIF and a type other than CNV gains a GIN node named "System
    ''' Frequency".
    ''' </summary>
    Private Sub Convert_SentinelToSingleSite(ByVal Nodes As TreeNodeCollection)
        Dim gstrary() As String = Nothing
        Dim sstrary() As String = Nothing
        Dim dstrary() As String = Nothing
        Dim found As Boolean
        Dim lines() As String = Nothing

        For Each gnode As TreeNode In Nodes
            found = False
            gstrary = gnode.Tag.ToString.Split(","c)
            For Each snode As TreeNode In gnode.Nodes
                lines = snode.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)
                sstrary = lines(0).Split(","c)
                If sstrary(0) = "SIF" Then
                    found = True
                    ' Site fields map to system fields as 2 to 2, 6 to 6, 7 to 9, 8 to 10, 10 to
                    ' 11 and 11 to 12. So the site tag needs at least twelve fields and the system
                    ' tag at least thirteen.
                    gstrary(2) = sstrary(2)
                    gstrary(6) = sstrary(6)
                    gstrary(9) = sstrary(7)
                    gstrary(10) = sstrary(8)
                    gstrary(11) = sstrary(10)
                    gstrary(12) = sstrary(11)
                    ' When a system has several SIF children, each one rewrites the system tag, so
                    ' the last one's values remain.
                    gnode.Tag = General.ConvertArrayToString(gstrary)
                    If lines.Length > 1 Then gnode.Tag = gnode.Tag.ToString & vbCrLf & lines(1)
                    dstrary = DMADefaults.GetGINDefaults().Split(","c)
                    dstrary(2) = "C"
                    dstrary(3) = sstrary(3)
                    snode.Tag = General.ConvertArrayToString(dstrary)
                    snode.Text = dstrary(3)
                End If
            Next

            ' gstrary(2) still holds the system's own type here, because it is overwritten only
            ' when a SIF was found.
            If found = False AndAlso gstrary(2) <> "CNV" Then
                dstrary = DMADefaults.GetGINDefaults().Split(","c)
                dstrary(2) = "C"
                dstrary(3) = "System Frequency"
                Dim newnode As New TreeNode
                newnode.Tag = General.ConvertArrayToString(dstrary)
                newnode.Text = dstrary(3)
                gnode.Nodes.Add(newnode)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives each LTR system with no SIF child a default SIF node of type LTR named "System
    ''' Frequency", copying system fields 4 and 5 into it. Systems of other types, and LTR systems
    ''' that already have a site, are left alone.
    ''' </summary>
    Private Sub SentinelAddLTRSite(ByVal Nodes As TreeNodeCollection)
        Dim gstrary() As String = Nothing
        Dim sstrary() As String = Nothing
        Dim dstrary() As String = Nothing
        Dim found As Boolean

        For Each gnode As TreeNode In Nodes
            gstrary = gnode.Tag.ToString.Split(","c)
            If gstrary(2) = "LTR" Then
                found = False
                For Each snode As TreeNode In gnode.Nodes
                    ' Splitting the whole tag on commas still yields the record type in field 0,
                    ' even when a second CRLF line follows.
                    sstrary = snode.Tag.ToString.Split(","c)
                    If sstrary(0) = "SIF" Then found = True
                Next

                If found = False Then
                    dstrary = DMADefaults.GetSIFDefaults().Split(","c)
                    dstrary(2) = "LTR"
                    dstrary(3) = "System Frequency"
                    dstrary(4) = gstrary(4)
                    dstrary(5) = gstrary(5)
                    Dim sitenode As New TreeNode
                    sitenode.Tag = General.ConvertArrayToString(dstrary)
                    sitenode.Text = dstrary(3)
                    gnode.Nodes.Add(sitenode)
                End If
            End If
        Next
    End Sub

#End Region

End Class
