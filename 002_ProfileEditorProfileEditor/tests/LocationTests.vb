Public Class LocationTests

    Private Shared Sub EnterZip(e As Editor, Zip As String)
        Editor.Answer(Of FrmZipCode)(Sub(d)
                                         Editor.Find(Of TextBox)(d, "textBox1").Text = Zip
                                         Editor.Find(Of Button)(d, "button1").PerformClick()
                                     End Sub)
        Editor.Press(e.Form.EnterZip_Button)
    End Sub

    <Fact>
    Public Sub ZipFillsTheLocationAndPoiAppendRecallRemove()
        Using e As New Editor()
            EnterZip(e, "90210")
            Assert.Equal({"CurrentLocation", "34.090100", "-118.406500"}, e.Line("CurrentLocation").Split(ControlChars.Tab).Take(3))

            Editor.Answer(Of FrmPoiName)(Sub(d)
                                             d.FileNameTextBox.Text = "Home"
                                             Editor.Find(Of Button)(d, "button1").PerformClick()
                                         End Sub)
            Editor.Press(e.Form.AppendPoi_Button)
            Assert.StartsWith("InterestingLocation" & vbTab & "Home" & vbTab & "34.090100" & vbTab & "-118.406500", e.Line("InterestingLocation"))

            EnterZip(e, "M5V")
            Assert.StartsWith("CurrentLocation" & vbTab & "43.642600", e.Line("CurrentLocation"))
            e.Form.DGV_Poi.Rows(0).Selected = True
            Editor.Press(e.Form.RecallPoi_Button)
            Assert.StartsWith("CurrentLocation" & vbTab & "34.090100", e.Line("CurrentLocation"))

            Main.ProfileModified = False
            Editor.Press(e.Form.RemovePoi_Button)
            Assert.DoesNotContain(Main.PfList, Function(l) l.StartsWith("InterestingLocation"))
            Assert.True(Main.ProfileModified)
            e.Form.CurrentLatitude_TextBox.Text = "10.1"
            e.Form.CurrentLongitude_TextBox.Text = "-0.5"
            e.Form.CurrentLatitude_TextBox.UpdateTextList()
            e.Form.CurrentLongitude_TextBox.UpdateTextList()
            Assert.Equal({"CurrentLocation", "10.100000", "-0.500000"}, e.Line("CurrentLocation").Split(ControlChars.Tab).Take(3))
        End Using
    End Sub

    ''' <summary>
    ''' A left click on one POI, then a right-click on another: the grid menu's Recall and Remove
    ''' act on the first.
    ''' </summary>
    <Fact>
    Public Sub GridMenuActsOnTheRowSelectedBeforeTheRightClick()
        Using e As New Editor()
            For Each Poi As String In {"98101Seattle Pier", "10001NY Office", "94103SF Mission"}
                EnterZip(e, Poi.Substring(0, 5))
                Editor.Answer(Of FrmPoiName)(Sub(d)
                                                 d.FileNameTextBox.Text = Poi.Substring(5)
                                                 Editor.Find(Of Button)(d, "button1").PerformClick()
                                             End Sub)
                Editor.Press(e.Form.AppendPoi_Button)
            Next
            Dim Grid As DataGridView_Poi = e.Form.DGV_Poi
            For Each Click In {(MouseButtons.Left, 1), (MouseButtons.Right, 2)}
                Dim Cell As Drawing.Rectangle = Grid.GetCellDisplayRectangle(0, Click.Item2, False)
                GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid,
                    {New MouseEventArgs(Click.Item1, 1, Cell.X + 5, Cell.Y + 5, 0)})
            Next
            Grid.ToolStripMenuItemRecall.PerformClick()
            Assert.StartsWith("CurrentLocation" & vbTab & "40.750600", e.Line("CurrentLocation"))
            Grid.ToolStripMenuItemRemove.PerformClick()
            Assert.Equal({"Seattle Pier", "SF Mission"}, Main.PfList.Where(Function(l) l.StartsWith("InterestingLocation")).Select(Function(l) l.Split(ControlChars.Tab)(1)))
        End Using
    End Sub

    <Fact>
    Public Sub MapPageServesTheCurrentLocation()
        Using e As New Editor()
            EnterZip(e, "10001")
            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            Editor.Press(e.Form.GoogleMapCurrentLocationButton)
            Dim Url As String = CType(Main.GoogleMaps1._Server, Net.HttpListener).Prefixes.First
            Dim Page As String = New Net.WebClient().DownloadString(Url)
            Assert.Contains("add('Current Location',40.7506,-73.9972,", Page)
        End Using
    End Sub

End Class
