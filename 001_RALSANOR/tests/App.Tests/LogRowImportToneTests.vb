''' <summary>
''' History grid rows imported into the favourites editor from the grid's menu: the frequency
''' without its DMR slot, the modulation heard, and no audio option from a tone code of none.
''' </summary>
<Collection("Main")>
Public Class LogRowImportToneTests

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
            General.HistoryList.Clear()
            General.HistoryList.Add(New HistoryData With {.ChannelTextTag = "City Police", .Frequency = "0460.1250/1", .Tone = "0", .Mod1 = "NFM"})
            General.HistoryList.Add(New HistoryData With {.ChannelTextTag = "Fire", .Frequency = "0154.4300", .Tone = "64", .Mod1 = "FM"})
            Main.fMain.UpdateLogGridRows()
            LogGridImportPlayTests.ImportAllRows(CType(Main.fMain.Controls.Find("DataGridView6", True)(0), DataGridView))

            Dim Channels As String()() = Tree.Nodes(0).Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Tag.ToString.Split(vbTab(0))).ToArray
            Assert.Equal({"City Police:460125000:NFM:", "Fire:154430000:FM:TONE=C67.0"}, Channels.Select(Function(c) String.Join(":", c(3), c(5), c(6), c(7))).ToArray)
        Finally
            General.HistoryList.Clear()
            Editor.Dispose()
            DatabaseDTests.EndMain()
        End Try
    End Sub

End Class
