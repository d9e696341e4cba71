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

    ''' <summary>
    ''' Three favourites lists and two profiles with a discovery session each: opening leaves the
    ''' lists as they are, Save writes each profile's own session (renamed, twice) and Save As
    ''' creates a profile, all without a message.
    ''' </summary>
    <Fact>
    Public Sub OpenSaveAndSaveAsKeepEachFilesValues()
        Using e As New Editor()
            Dim Lists As New List(Of String) From {"TargetModel" & vbTab & "BCDx36HP", "FormatVersion" & vbTab & "1.00"}
            For n = 1 To 3
                Lists.Add(String.Join(vbTab, {"F-List", "List " & n, "f_" & n & ".hpd", "Off", "On", n.ToString, "Off", "Off"}))
                File.WriteAllText(e.Folder & "f_" & n & ".hpd", "")
            Next
            File.WriteAllLines(Main.DBFile_C, Lists)
            For Each Name In {"Alpha", "Bravo"}
                Directory.CreateDirectory(e.Folder & Name)
                File.WriteAllText(e.Folder & Name & "\profile.cfg", "OwnerInfo" & vbTab & Name & vbCrLf & "BandDefault")
                File.WriteAllText(e.Folder & Name & "\discvery.cfg", String.Join(vbTab, {"ConvDiscovery", "", "Session_" & Name, "151000000", "152000000", "NFM", "5k", "2", "All", "On", "30", "0", "Off"}))
            Next
            Dim Shown As New List(Of String)
            For n = 1 To 3
                Editor.Answer(Of MyMessageBoxForm)(Sub(m)
                                                        Shown.Add(m.Controls.OfType(Of Label).First.Text)
                                                        m.AcceptButton.PerformClick()
                                                    End Sub)
            Next
            For Each Name In {"Alpha", "Bravo"}
                Editor.Answer(Of FrmSelectProfile)(Sub(d)
                                                        Dim List = Editor.Find(Of ListBox)(d, "ListBox")
                                                        List.SelectedItem = List.Items.Cast(Of Object).First(Function(i) i.ToString.EndsWith(Name))
                                                        Editor.Find(Of Button)(d, "Ok_Button").PerformClick()
                                                    End Sub)
                e.Form.OpenToolStripMenuItem.PerformClick()
                Assert.StartsWith("OwnerInfo" & vbTab & Name, e.Line("OwnerInfo"))
                Assert.Equal(Lists, Main.FlList)
                Assert.Equal(3, e.Form.DGV_ScanSelection.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                Assert.False(Main.ProfileModified)
            Next

            e.Form.SaveToolStripMenuItem.PerformClick()
            Assert.Contains("Session_Bravo", File.ReadAllLines(e.Folder & "Bravo\discvery.cfg")(2))
            e.Form.DGV_Discovery.CurrentCell.Value = "Home Base"
            e.Form.SaveToolStripMenuItem.PerformClick()
            e.Form.SaveToolStripMenuItem.PerformClick()
            Assert.Contains("Home Base", File.ReadAllText(e.Folder & "Bravo\discvery.cfg"))

            Editor.Answer(Of FrmSelectProfile)(Sub(d)
                                                    Editor.Answer(Of FrmProfileName)(Sub(p)
                                                                                          p.TextBoxProfileName.Text = "Charlie"
                                                                                          Editor.Find(Of Button)(p, "button1").PerformClick()
                                                                                      End Sub)
                                                    Editor.Find(Of Button)(d, "CreateButton").PerformClick()
                                                    Editor.Find(Of Button)(d, "Ok_Button").PerformClick()
                                                End Sub)
            e.Form.SaveAsToolStripMenuItem.PerformClick()
            Assert.Equal("Charlie", Main.ProfileName)
            Assert.True(File.Exists(e.Folder & "Charlie\profile.cfg"))
            e.Form.dcvryAppend_Button.PerformClick()
            e.Form.SaveToolStripMenuItem.PerformClick()
            Assert.Contains("Session_1", File.ReadAllText(e.Folder & "Charlie\discvery.cfg"))
            Assert.Contains("Home Base", File.ReadAllText(e.Folder & "Bravo\discvery.cfg"))
            Assert.Contains("Session_Alpha", File.ReadAllText(e.Folder & "Alpha\discvery.cfg"))
            Assert.Equal(Lists, File.ReadAllLines(Main.DBFile_C))
            Assert.Empty(Shown)
            e.Form.DGV_ScanSelection.ToolStripMenuItemMonitorAllOff.PerformClick()
            e.Form.DGV_ScanSelection.ToolStripMenuItemMonitorAllOn.PerformClick()
            Assert.All(Main.FlList.Skip(2), Sub(l) Assert.Equal("On", l.Split(ControlChars.Tab)(4)))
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

            Directory.CreateDirectory(e.Folder & "Older")
            File.WriteAllText(e.Folder & "Older\profile.cfg", "TargetModel" & vbTab & "BCDx36HP")
            e.Form.Owners1_TextBox.Text = "Kept"
            Editor.Answer(Of FrmSelectProfile)(Sub(d)
                                                    Dim List = Editor.Find(Of ListBox)(d, "ListBox")
                                                    List.SelectedItem = List.Items.Cast(Of Object).First(Function(p) p.ToString.EndsWith("Older"))
                                                    Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
                                                    Editor.Find(Of Button)(d, "Delete_Button").PerformClick()
                                                    Editor.Find(Of Button)(d, "Ok_Button").PerformClick()
                                                End Sub)
            e.Form.OpenToolStripMenuItem.PerformClick()
            Assert.Equal("Start", Main.ProfileName)
            Assert.Equal("Kept", e.Form.Owners1_TextBox.Text)
        End Using
    End Sub

End Class
