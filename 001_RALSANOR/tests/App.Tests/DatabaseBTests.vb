''' <summary>
''' The DMA (class 2) database editor: its file round trip, how record lines become the tree, and
''' a download and upload through its transfer dialog against the scanner stand-in.
''' </summary>
<Collection("Main")>
Public Class DatabaseBTests

    ''' <summary>The editor on the main window's database tab, as the program shows it.</summary>
    Friend Shared Function NewEditor() As DynamicDatabase_B
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
        Main.gsDBFile = DatabaseDTests.TempFile("DMA.xml")
        Dim Editor As DynamicDatabase_B = Main.DynDB_B
        CType(Editor.Parent.Parent, TabControl).SelectedTab = CType(Editor.Parent, TabPage)
        Application.DoEvents()
        Return Editor
    End Function

    <Fact>
    Public Sub EditedNamesAreThereAfterSaveAndReopen()
        Dim Editor As DynamicDatabase_B = NewEditor()
        Try
            Editor.CreateDBFile()
            Dim System As TreeNode = Editor.AddSystem("County", "Conventional", String.Empty, String.Empty)
            Editor.TreeView101.Nodes.Add(System)
            Dim Group As TreeNode = Editor.AddGroup("Fire", "C", String.Empty, String.Empty, String.Empty)
            System.Nodes.Add(Group)
            Group.Nodes.Add(Editor.AddChannel("Dispatch", "154.1300", "FM", String.Empty, String.Empty, String.Empty, String.Empty, Group, String.Empty, String.Empty, String.Empty))

            ' Selecting the channel lists its group's channels with its row current.
            Editor.TreeView101.SelectedNode = Group.Nodes(0)
            Application.DoEvents()
            Editor.FindReplaceModifyRow(3, "ChannelName", "Fire Dispatch")
            Editor.TextBox101.Text = "Fire Dept"
            Editor.SaveControlData(Editor.TextBox101, Group)
            Editor.SaveDBFile()
            Editor.CloseDBFile()
            Assert.Empty(Editor.TreeView101.Nodes)

            Editor.OpenDBFile()
            Dim Reopened As TreeNode = Editor.TreeView101.Nodes(0).Nodes(0)
            Assert.Equal("Fire Dept", Reopened.Text)
            Assert.Equal("Fire Dispatch", Reopened.Nodes(0).Text)
            Assert.Equal("CIN", DynamicDatabase_B.RecordType(Reopened.Nodes(0).Tag))
            Assert.True(Main.DBOpen)
        Finally
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub RecordLinesBuildTheTreeByTheirLevel()
        Dim Lines() As String = {"CIN,9,Orphan,01000000", "SIN,1,M82S,Metro", "TRN,0,0", "SIF,2,,North", "TFQ,3,08510125,1,0",
                                 "MCP,2,08510000", "GIN,4,T,Police", "TIN,5,Dispatch,1001,0"}
        Dim Tree As New TreeView
        DynamicDatabase_B.LinesToNodes(Lines, Tree.Nodes)

        ' A channel that comes before any system has no place and is dropped.
        Assert.Single(Tree.Nodes)
        Dim System As TreeNode = Tree.Nodes(0)
        Assert.Equal("Metro", System.Text)
        Assert.Equal("SIN,1,M82S,Metro" & vbCrLf & "TRN,0,0", System.Tag)
        Assert.Equal({"North", "Police"}, System.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
        ' A line that starts no record belongs to the record before it, here the site frequency.
        Assert.EndsWith(vbCrLf & "MCP,2,08510000", System.Nodes(0).Nodes(0).Tag.ToString)
        Assert.Equal("Dispatch", System.Nodes(1).Nodes(0).Text)
        Assert.Equal(Lines.Skip(1).ToArray, DynamicDatabase_B.NodesToLines(Tree.Nodes).ToArray)
    End Sub

    <Fact>
    Public Sub RowsSortAsNumbersOrTextWithEmptiesLast()
        Dim Table As New System.Data.DataTable
        Table.Columns.Add("FRQ")
        For Each Value As String In {"100.5", "", "20", "9.75"}
            Table.Rows.Add(Value)
        Next
        Dim Rows As List(Of System.Data.DataRow) = Table.Rows.Cast(Of System.Data.DataRow).ToList
        Rows.Sort(New DataGridViewRowSortCustom_D("FRQ", System.ComponentModel.ListSortDirection.Ascending))
        Assert.Equal({"9.75", "20", "100.5", ""}, Rows.Select(Function(r) r("FRQ").ToString).ToArray)
        Rows.Sort(New DataGridViewRowSortCustom_D("FRQ", System.ComponentModel.ListSortDirection.Descending))
        Assert.Equal({"100.5", "20", "9.75", ""}, Rows.Select(Function(r) r("FRQ").ToString).ToArray)
    End Sub

    <Fact>
    Public Sub AnEditedChannelUploadedThenDownloadedComesBackChanged()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD996XT", Port)
        Try
            Dim Editor As DynamicDatabase_B = NewEditor()
            DatabaseATests.OpenLink(Port)
            Editor.CreateDBFile()

            ' What the scanner holds comes into the tree; then a channel is renamed and uploaded in place
            ' of the system of the same name, and two invalid frequencies are refused, logged and counted.
            Main.DLULOptions_B = 1 Or 4
            Transfer(Editor, "Button105")
            Dim Group As TreeNode = Editor.TreeView101.Nodes(0).Nodes(0)
            Assert.Equal("County Public Safety", Editor.TreeView101.Nodes(0).Text)
            Assert.Equal(5, Group.Nodes.Count)
            Editor.TreeView101.SelectedNode = Group.Nodes(0)
            Application.DoEvents()
            Editor.FindReplaceModifyRow(3, "ChannelName", "Fire Tac 2")
            Group.Nodes(3).Tag = DynamicDatabase_B.SetField(Group.Nodes(3).Tag.ToString, 3, "00100000")
            Group.Nodes(4).Tag = DynamicDatabase_B.SetField(Group.Nodes(4).Tag.ToString, 3, "00100000")
            Main.DLULOptions_B = 32 Or 256
            Dim Dialog As frmDLUL_B = Transfer(Editor, "Button106")
            Assert.Equal("2", Dialog.Label16.Text)
            Assert.Contains("00100000", File.ReadAllText(Main.ProgramDataFilesPath & "Upload Errors.txt"))

            Editor.FindReplaceModifyRow(3, "ChannelName", "Changed here")
            Main.DLULOptions_B = 1 Or 4
            Dialog = Transfer(Editor, "Button105")
            Assert.Equal("0", Dialog.Label16.Text)
            Assert.False(File.Exists(Main.ProgramDataFilesPath & "Download Errors.txt"))
            Assert.Single(Editor.TreeView101.Nodes)
            Group = Editor.TreeView101.Nodes(0).Nodes(0)
            Assert.Equal({"Fire Tac 2", "Sheriff Dispatch", "City Police"}, Group.Nodes.Cast(Of TreeNode).Take(3).Select(Function(n) n.Text).ToArray)
        Finally
            DatabaseDTests.EndMain()
            StandIn.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsAndQuickKeyStatusGoAsTheTransferOptionsSay()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD996XT", Port)
        Try
            Dim Editor As DynamicDatabase_B = NewEditor()
            DatabaseATests.OpenLink(Port)
            Editor.CreateDBFile()
            ' The scanner's group on quick key 1 is off, its backlight AO.
            Ask(Port, "GIN,2,Dispatch,1")
            Ask(Port, "QGL,1,2000000000")
            Ask(Port, "BLT,AO")
            Main.DLULOptions_B = 1 Or 2 Or 4
            Transfer(Editor, "Button105")
            Assert.EndsWith(vbCrLf & "QGL,2000000000", Editor.TreeView101.Nodes(0).Tag.ToString)
            Editor.SaveDBFile()
            Editor.CloseDBFile()
            Editor.OpenDBFile()

            ' Sent as the database keeps them, then with every quick key on.
            Ask(Port, "BLT,AF")
            Ask(Port, "QGL,1,1000000000")
            Main.DLULOptions_B = 32 Or 64 Or 128 Or 2048
            Transfer(Editor, "Button106")
            Assert.Equal("BLT,AO", Ask(Port, "BLT"))
            Dim System As String = Ask(Port, "SIH").Substring(4)
            Assert.Equal("QGL,2000000000", Ask(Port, "QGL," & System))
            Main.DLULOptions_B = 32 Or 128 Or 4096
            Transfer(Editor, "Button106")
            Assert.Equal("QGL,1000000000", Ask(Port, "QGL," & Ask(Port, "SIH").Substring(4)))
        Finally
            DatabaseDTests.EndMain()
            StandIn.Kill()
        End Try
    End Sub

    ''' <summary>The stand-in's reply to a command sent straight to it.</summary>
    Private Shared Function Ask(Port As Integer, Command As String) As String
        Using Client As New Net.Sockets.UdpClient("127.0.0.1", Port)
            Client.Client.ReceiveTimeout = 2000
            Dim Data() As Byte = Text.Encoding.ASCII.GetBytes(Command & vbCr)
            Client.Send(Data, Data.Length)
            Return Text.Encoding.ASCII.GetString(Client.Receive(Nothing)).TrimEnd(ControlChars.Cr)
        End Using
    End Function

    ''' <summary>
    ''' Clicks the editor's Download or Upload button and, in its dialog, the transfer button with
    ''' every listed system checked, then Close; returns the closed dialog.
    ''' </summary>
    Friend Shared Function Transfer(Editor As DynamicDatabase_B, ButtonName As String) As frmDLUL_B
        Dim Dialog As frmDLUL_B = Nothing
        Using Answer As New Timer With {.Interval = 100}
            AddHandler Answer.Tick,
                Sub()
                    Dim Shown As frmDLUL_B = Application.OpenForms.OfType(Of frmDLUL_B).FirstOrDefault
                    If Shown Is Nothing OrElse Not Shown.Visible Then Exit Sub
                    If Dialog Is Nothing Then
                        Dialog = Shown
                        ' Without a window manager Mono raises no Activated, which fills the list.
                        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Shown, {EventArgs.Empty})
                        Shown.Button3.PerformClick()
                        Shown.Button4.PerformClick()
                    End If
                End Sub
            Answer.Start()
            CType(Editor.Controls.Find(ButtonName, True)(0), Button).PerformClick()
        End Using
        Return Dialog
    End Function

End Class
