''' <summary>
''' History grid rows imported into the editors from the grid's menu: the frequency without its
''' DMR slot, the modulation heard for the favourites editor, no tone from a tone code of none,
''' and a CTCSS or DCS tone code as the tone each editor's channel takes.
''' </summary>
<Collection("Main")>
Public Class LogRowImportToneTests

    ''' <summary>Imports three History rows: no tone, CTCSS 67.0 Hz (64) and DCS 023 (128).</summary>
    Private Shared Sub ImportHistoryRows()
        General.HistoryList.Clear()
        General.HistoryList.Add(New HistoryData With {.ChannelTextTag = "City Police", .Frequency = "0460.1250/1", .Tone = "0", .Mod1 = "NFM"})
        General.HistoryList.Add(New HistoryData With {.ChannelTextTag = "Fire", .Frequency = "0154.4300", .Tone = "64", .Mod1 = "FM"})
        General.HistoryList.Add(New HistoryData With {.ChannelTextTag = "Ops", .Frequency = "0453.2500", .Tone = "128", .Mod1 = "FM"})
        Main.fMain.UpdateLogGridRows()
        LogGridImportPlayTests.ImportAllRows(CType(Main.fMain.Controls.Find("DataGridView6", True)(0), DataGridView))
    End Sub

    <Fact>
    Public Sub HistoryRowsImportAsTheirFrequencyAndModulationWithoutANoneTone()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Main.DBFile_C = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(Main.DBFile_C, {"F-List" & vbTab & "County"})
        Dim Editor As New DynamicDatabase_C
        Main.DynDB_C = Editor
        Try
            Editor.Show()
            Application.DoEvents()
            Dim Tree As MyTreeView_C = CType(Editor.Controls.Find("TreeView101", True)(0), MyTreeView_C)
            Tree.SelectedNode = Tree.Nodes(0)
            ImportHistoryRows()

            Dim Channels As String()() = Tree.Nodes(0).Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Tag.ToString.Split(vbTab(0))).ToArray
            Assert.Equal({"City Police:460125000:NFM:", "Fire:154430000:FM:TONE=C67.0", "Ops:453250000:FM:TONE=D023"}, Channels.Select(Function(c) String.Join(":", c(3), c(5), c(6), c(7))).ToArray)
        Finally
            General.HistoryList.Clear()
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub HistoryRowTonesImportIntoClassOneAndClassFiveChannels()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BC785D)
        Try
            Main.gsDBFile = DatabaseDTests.TempFile("BC785D.xml")
            Main.DynDB_A.CreateDBFile()
            ImportHistoryRows()
            Assert.Equal({"OFF", "67.0", "023"}, Enumerable.Range(0, 3).Select(Function(i) CStr(Main.GDVChannels_A.Table.Rows(i)("Tone"))).ToArray)
        Finally
            DatabaseDTests.EndMain()
        End Try
        DatabaseDTests.StartMain("NONE")
        Main.DBFile_D = String.Empty
        Try
            ExitAndEditorsTests.MenuItem(Main.fMain, "FavoritesEditorToolStripMenuItem").PerformClick()
            Dim Editor As DynamicDatabase_D = Main.DynDB_D
            ImportHistoryRows()
            Assert.Equal({"Off", "CTCSS 67.0 Hz", "DCS 023"}, Enumerable.Range(0, 3).Select(Function(i) CStr(Editor.DtConvFreqs.Rows(i)("CTCSS_DCS"))).ToArray)
            ' The saved channels keep the scanner's tone codes.
            Dim Saved As String = DatabaseDTests.TempFile("BC125AT.txt")
            Editor.SaveDBFile(Saved)
            Assert.Equal({"64", "128"}, File.ReadAllLines(Saved).Where(Function(l) l.StartsWith("CIN,2,") OrElse l.StartsWith("CIN,3,")).Select(Function(l) l.Split(","c)(5)).ToArray)
        Finally
            General.HistoryList.Clear()
            Main.DynDB_D?.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

End Class
