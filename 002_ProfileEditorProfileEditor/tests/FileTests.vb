Public Class FileTests

    <Fact>
    Public Sub NewSaveOpenKeepsAChangedValueAndRefusesAnEmptyName()
        Using e As New Editor()
            Editor.Answer(Of FrmProfileName)(Sub(d)
                                                  d.TextBoxProfileFolder.Text = e.Folder
                                                  d.TextBoxProfileName.Text = ""
                                                  Editor.Find(Of Button)(d, "button1").PerformClick()
                                              End Sub)
            e.Form.NewToolStripMenuItem.PerformClick()
            Assert.Equal("Start", Main.ProfileName)

            Editor.Answer(Of FrmProfileName)(Sub(d)
                                                  d.TextBoxProfileFolder.Text = e.Folder
                                                  d.TextBoxProfileName.Text = "Alpha"
                                                  Editor.Find(Of Button)(d, "button1").PerformClick()
                                              End Sub)
            e.Form.NewToolStripMenuItem.PerformClick()
            Assert.True(File.Exists(e.Folder & "Alpha\profile.cfg"))
            Assert.Equal(e.Folder & "Alpha", Main.MRUList(0))

            e.Form.Owners1_TextBox.Text = "Jane Doe"
            e.Form.Owners1_TextBox.UpdateTextList()
            Assert.True(Main.ProfileModified)
            e.Form.SaveToolStripMenuItem.PerformClick()
            Assert.False(Main.ProfileModified)
            Assert.Contains("OwnerInfo" & vbTab & "Jane Doe", File.ReadAllText(e.Folder & "Alpha\profile.cfg"))
            Assert.True(File.Exists(e.Folder & "Alpha\discvery.cfg"))

            Directory.CreateDirectory(e.Folder & "NoProfile")
            e.Form.Owners1_TextBox.Text = String.Empty
            Dim Listed As String() = Nothing
            Editor.Answer(Of FrmSelectProfile)(Sub(d)
                                                    Listed = Editor.Find(Of ListBox)(d, "ListBox").Items.Cast(Of Object).Select(Function(i) Path.GetFileName(i.ToString)).ToArray
                                                    Editor.Find(Of Button)(d, "Ok_Button").PerformClick()
                                                End Sub)
            e.Form.OpenToolStripMenuItem.PerformClick()
            Assert.Equal({"Alpha", "Start"}, Listed.OrderBy(Function(n) n))
            Assert.Equal("Jane Doe", e.Form.Owners1_TextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenDeletesTheSelectedProfile()
        Using e As New Editor()
            Directory.CreateDirectory(e.Folder & "Old")
            File.WriteAllText(e.Folder & "Old\profile.cfg", "TargetModel" & vbTab & "BCDx36HP")
            Editor.Answer(Of FrmSelectProfile)(Sub(d)
                                                    Editor.Find(Of ListBox)(d, "ListBox").SelectedIndex = 0
                                                    Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
                                                    Editor.Find(Of Button)(d, "Delete_Button").PerformClick()
                                                    Editor.Find(Of Button)(d, "Cancel_Button").PerformClick()
                                                End Sub)
            e.Form.OpenToolStripMenuItem.PerformClick()
            Assert.False(Directory.Exists(e.Folder & "Old"))
        End Using
    End Sub

End Class
