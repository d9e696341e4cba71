Public Class DarkModeTests

    <Fact>
    Public Sub DarkModeRecoloursTheWindowAndScannerTypeReinitialises()
        Using e As New Editor()
            Dim Light As Drawing.Color = e.Form.BackColor
            e.Form.DarkModeToolStripMenuItem.Checked = True
            Assert.True(Main.IsDarkMode)
            Assert.Equal(DMColors.Background, e.Form.BackColor)
            Assert.Equal(DMColors.Text, e.Form.TextBoxFavoritesFolder.ForeColor)
            ' A combo box shown and drawn while dark paints its own frame and button.
            e.Form.tabControl1.SelectedTab = e.Form.tabPage_Miscellaneous
            Application.DoEvents()
            Dim Combo = Editor.Find(Of DMComboBox)(e.Form, "TimeZone_ComboBox")
            Combo.Refresh()
            Assert.Equal(DMColors.Background, Combo.BackColor)
            e.Form.DarkModeToolStripMenuItem.Checked = False
            Assert.Equal(Light, e.Form.BackColor)

            Assert.DoesNotContain(e.Form.tabPage_Waterfall, e.Form.tabControl1.TabPages.Cast(Of TabPage))
            e.ChooseModel("SDS200")
            Assert.Equal(Main.RadioType.SDS200, Main._RadioType)
            Assert.Contains(e.Form.tabPage_Waterfall, e.Form.tabControl1.TabPages.Cast(Of TabPage))
            Assert.Contains("Backlight", Main.PfList.First(Function(l) l.Split(ControlChars.Tab)(0) = "Backlight"))
            Assert.Equal("Auto", Main.PfList.First(Function(l) l.StartsWith("Backlight" & vbTab)).Split(ControlChars.Tab)(12))
        End Using
    End Sub

    <Fact>
    Public Sub StartedDarkTheTabPagesTurnLightWithTheWindow()
        Main.DarkModeMode = 1
        Using e As New Editor()
            Assert.False(Main.IsDarkMode)
            Assert.NotEqual(DMColors.Background, e.Form.tabControl1.TabPages(0).BackColor)
        End Using
    End Sub

End Class
