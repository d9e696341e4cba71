Public Class StartTests

    <Fact>
    Public Sub StartShowsTabsAndNextStartRestoresTheSettings()
        Using e As New Editor("SDS200")
            Assert.True(e.Form.tabControl1.TabPages.Count > 10)
            Assert.Equal(Main.DefaultProfileList.Count, Main.PfList.Count)
            e.Form.tabControl1.SelectedTab = e.Form.tabControl1.TabPages.Cast(Of TabPage).First(Function(t) t.Text = "Quick Keys")
            e.Form.DarkModeToolStripMenuItem.Checked = True
            e.Form.Close()
            Assert.Contains("[DARK MODE]=1", File.ReadAllText(e.Folder & "Profile Editor.cfg"))

            Main._RadioType = Main.RadioType.BCD536HP
            Main.ProfileName = "other"
            Using f As New FrmProfileEditor
                GetType(FrmProfileEditor).GetMethod("ReadConfig", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing)
                Assert.Equal(Main.RadioType.SDS200, Main._RadioType)
                Assert.Equal("Start", Main.ProfileName)
                Assert.Equal(e.Folder, Main.ProfileFolder)
                Assert.Equal(e.Folder & "Start", Main.MRUList(0))
            End Using
        End Using
    End Sub

End Class
