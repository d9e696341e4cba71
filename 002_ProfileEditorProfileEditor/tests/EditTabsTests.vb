Public Class EditTabsTests

    Private Shared Function Fields(e As Editor, Tag As String) As String()
        Return e.Line(Tag).Split(ControlChars.Tab)
    End Function

    <Fact>
    Public Sub CheckAllButtonsAndResetsRewriteTheProfileLists()
        Using e As New Editor()
            Editor.Press(e.Form.Button1)
            Assert.Equal("On", Fields(e, "ServiceType")(15))
            Editor.Press(e.Form.Button_TP3_2)
            Assert.True(Fields(e, "QuickKeys").Skip(1).All(Function(v) v = "On"))
            Editor.Press(e.Form.Button13)
            Assert.True(Fields(e, "CloseCall").Skip(9).All(Function(v) v = "Off"))
            Editor.Press(e.Form.Button10)
            Assert.Equal("On", Fields(e, "PresetBroadcastScreen")(5))
            Editor.Press(e.Form.Button8)
            Assert.Equal("On", Fields(e, "CustomBroadcastScreen")(28))

            Dim Index As Integer = Main.PfList.FindIndex(Function(l) l.StartsWith("ToneOut" & vbTab & "ToneOutId=2" & vbTab))
            Dim Original As String = Main.PfList(Index)
            Main.PfList(Index) = Original.Replace("Tone Out 2", "Changed")
            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            Editor.Press(e.Form.Button16)
            Assert.Equal(Original, Main.PfList(Index))
            Assert.Equal("Tone Out 2", e.Form.DGV_ToneOut.Rows(1).Cells(0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub AnOutOfRangeEntryIsRefusedAndTheStoredValueKept()
        Using e As New Editor()
            e.Form.TextBox_BatteryAlertInterval.Text = "99"
            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            e.Form.TextBox_BatteryAlertInterval.UpdateTextList()
            Assert.Equal("15", Fields(e, "Battery")(4))
        End Using
    End Sub

    <Fact>
    Public Sub AvoidListAddsFrequenciesAsHertz()
        Using e As New Editor()
            Editor.Answer(Of FrmViewFrequenciesList)(Sub(d)
                                                          Editor.Find(Of TextBox)(d, "TextBox_Frequency").Text = "155.3400"
                                                          Editor.Find(Of Button)(d, "button_Add").PerformClick()
                                                          Editor.Find(Of Button)(d, "button_OK").PerformClick()
                                                      End Sub)
            Editor.Press(e.Form.button_GlobalAvoids)
            Assert.Equal("AvoidFreqs" & vbTab & vbTab & "155340000", e.Line("AvoidFreqs"))
            Assert.True(Main.ProfileModified)
        End Using
    End Sub

    <Fact>
    Public Sub DiscoveryAppendsSortsMovesAndRemovesSessions()
        Using e As New Editor()
            Dim Grid = e.Form.DGV_Discovery
            e.Form.dcvryAppend_Button.PerformClick()
            e.Form.dcvryAppend_Button.PerformClick()
            Assert.Equal({"Session_1", "Session_2"}, Main.DisList.Skip(2).Select(Function(l) l.Split(ControlChars.Tab)(2)))

            Editor.Answer(Of FrmSortDialogBox)(Sub(d)
                                                    Editor.Find(Of RadioButton)(d, "radioButton2").Checked = True
                                                    Editor.Find(Of Button)(d, "button1").PerformClick()
                                                End Sub)
            e.Form.ToolStripButton1.PerformClick()
            Assert.Equal({"Session_2", "Session_1"}, Main.DisList.Skip(2).Select(Function(l) l.Split(ControlChars.Tab)(2)))

            Grid.ClearSelection()
            Grid.Rows(1).Selected = True
            e.Form.dcvryUp_Button.PerformClick()
            Assert.Equal({"Session_1", "Session_2"}, Main.DisList.Skip(2).Select(Function(l) l.Split(ControlChars.Tab)(2)))

            Grid.ClearSelection()
            Grid.Rows(0).Selected = True
            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            e.Form.dcvryRmove_Button.PerformClick()
            Assert.Equal({"Session_2"}, Main.DisList.Skip(2).Select(Function(l) l.Split(ControlChars.Tab)(2)))
            Assert.Equal("0", Grid.Rows(0).HeaderCell.Value)
        End Using
    End Sub

End Class
