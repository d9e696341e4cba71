Imports System.Drawing
Imports System.Reflection

''' <summary>
''' The display colour selector (the Sentinel profile.cfg colours), the band plan dialog and the
''' band scope's custom searches, each through the window a user opens.
''' </summary>
<Collection("Main")>
Public Class ColoursBandPlanTests

    Private Shared Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    Private Shared Sub StartProgram(Model As Main.RadioType, Folder As String)
        Main.ProgramDataFilesPath = Folder
        Main.fMain = Nothing
        Main.VirtualScanner1 = Nothing
        Main._RadioType = Model
        Main.CommPort = "NONE"
        Main.IsDarkMode = False
        Dim Closer As New Timer With {.Interval = 300}
        AddHandler Closer.Tick, Sub()
                                    For Each Splash As FrmSplash In Application.OpenForms.OfType(Of FrmSplash).ToList
                                        Closer.Stop()
                                        CType(Splash.Controls.Find("Button2", True)(0), Button).PerformClick()
                                    Next
                                End Sub
        Closer.Start()
        Assert.True(Main.Start())
        Main.fMain.Show()
        Application.DoEvents()
    End Sub

    Private Shared Function Find(Of T As Control)(Parent As Control, Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub ClickMenu(Items As ToolStripItemCollection, Name As String)
        For Each Item As ToolStripItem In Items
            If Item.Name = Name Then
                Item.PerformClick()
                Exit Sub
            End If
            If TypeOf Item Is ToolStripMenuItem Then ClickMenu(CType(Item, ToolStripMenuItem).DropDownItems, Name)
        Next
    End Sub

    Private Shared Sub Raise(Target As Control, Method As String, Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType}, Nothing).Invoke(Target, {Args})
    End Sub

    <Fact>
    Public Sub ColourSelectorReadsTheProfileColoursAndSavesAPickedColourBack()
        Dim Folder As String = NewFolder()
        Dim Profile As String = Folder & "profile.cfg"
        File.WriteAllLines(Profile, {
            "Version" & vbTab & "1.00",
            "DispColors" & vbTab & "ColorLayoutId=1" & vbTab & "Ln=01" & vbTab & "Pos=001" & vbTab & "FFFFFF" & vbTab & "000000",
            "DispColors" & vbTab & "ColorLayoutId=1" & vbTab & "Ln=01" & vbTab & "Pos=003" & vbTab & "00FF00" & vbTab & "000000"})
        Main.SDSDisplayColors = Nothing
        StartProgram(Main.RadioType.SDS100, Folder)
        Try
            ' The selector is modal: the user's steps run once it shows, and its Close button ends it.
            Dim Kept As Integer, Picked As Boolean, LeftChanged As Boolean = True, Closed As Boolean
            Dim Steps As New Timer With {.Interval = 200}
            AddHandler Steps.Tick, Sub()
                                       Dim Selector As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = "FrmColorSelector")
                                       If Selector Is Nothing OrElse Not Selector.Visible Then Exit Sub
                                       Steps.Stop()
                                       Try
                                           Kept = Main.SDSDisplayColors.Count
                                           ' The user clicks the first field of the simple layout, then red in the text palette.
                                           Dim A1 As DisplayColorSelector = Find(Of DisplayColorSelector)(Selector, "A1_DisplayColorSelector")
                                           Dim Field As Rectangle = A1._softkeyrect(0)
                                           Raise(A1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Field.X + 1, Field.Y + 1, 0))
                                           Dim Picker As ColorPicker = Find(Of ColorPicker)(Selector, "FG_ColorPicker")
                                           Dim Red As Label = Picker.Label.First(Function(l) l.BackColor.ToArgb = Color.Red.ToArgb)
                                           Raise(Red, "OnClick", EventArgs.Empty)
                                           Picked = Main.SDSDisplayColorsChanged
                                           Find(Of Button)(Selector, "Button2").PerformClick()
                                           LeftChanged = Main.SDSDisplayColorsChanged
                                           Find(Of Button)(Selector, "Button3").PerformClick()
                                           Closed = Selector.DialogResult <> DialogResult.None
                                       Finally
                                           If Not Closed Then Selector.Close()
                                       End Try
                                   End Sub
            Steps.Start()
            ClickMenu(Main.fMain.MainMenuStrip.Items, "ColorSelectorToolStripMenuItem")
            Assert.Equal(2, Kept)
            Assert.True(Picked)
            Assert.False(LeftChanged)
            Assert.True(Closed)
            Dim Lines() As String = File.ReadAllLines(Profile)
            Assert.Equal("Version" & vbTab & "1.00", Lines(0))
            Assert.Equal("DispColors" & vbTab & "ColorLayoutId=1" & vbTab & "Ln=01" & vbTab & "Pos=001" & vbTab & "FF0000" & vbTab & "000000", Lines(1))
            Assert.EndsWith("00FF00" & vbTab & "000000", Lines(2))
        Finally
            Main.fMain.Close()
            Main.fMain.Dispose()
            Main.SDSDisplayColors = Nothing
            Main.SDSDisplayColorsChanged = False
        End Try
    End Sub

    <Fact>
    Public Sub BandPlanCalculatesTheUpperFrequencyAndOkReturnsThePlanAndCloseNothing()
        Main.IsDarkMode = False
        If Main.dmMain Is Nothing Then Main.dmMain = New FrmMain
        Dim Plan As String = DMADefaults.GetMCPDefaults2()
        Using Frm As New FrmBandPlan_B
            Frm.Tag = Plan
            Frm.Show()
            Application.DoEvents()
            Find(Of TextBox)(Frm, "TextBoxBP1").Text = "851.0125"
            Find(Of ComboBox)(Frm, "ComboBoxBP3").Text = "12.5K"
            ' Calculate fills the upper frequency: with no plan after it, 760 steps of 12.5 kHz.
            Find(Of Button)(Frm, "Button3").PerformClick()
            Find(Of Button)(Frm, "Button2").PerformClick()
            Dim Fields() As String = CStr(Frm.Tag).Split(","c)
            Assert.Equal(26, Fields.Length)
            Assert.Equal("MCP", Fields(0))
            Assert.Equal({"08510125", "08605000", "1250", "0"}, Fields.Skip(2).Take(4).ToArray)
            Assert.Equal("2500", Fields(8))
        End Using
        Using Frm As New FrmBandPlan_B
            Frm.Tag = Plan
            Frm.Show()
            Application.DoEvents()
            Find(Of Button)(Frm, "Button1").PerformClick()
            Assert.Equal(String.Empty, CStr(Frm.Tag))
        End Using
    End Sub

    <Fact>
    Public Sub CustomSearchesUploadedFromTheBandScopeComeBackOnTheNextRead()
        Dim Port As Integer
        Dim StandIn As Process = DatabaseATests.StartStandIn("BCD996XT", Port)
        Try
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
            ' The main window keeps no network link for this model, so it is opened here as the
            ' main window opens it.
            DatabaseATests.OpenLink(Port)
            Dim Read As New List(Of Object())
            Dim Edit As Boolean = True
            ' The dialog is modal: the user's part is played once it has read the scanner.
            Dim User As New Timer With {.Interval = 100}
            Dim Waited As Stopwatch = Stopwatch.StartNew
            AddHandler User.Tick, Sub()
                                      User.Stop()
                                      For Each Dialog As FrmBandScopeCustomSearch In Application.OpenForms.OfType(Of FrmBandScopeCustomSearch).ToList
                                          ' A dialog closed on an earlier tick stands until its modal loop ends.
                                          If Dialog.DialogResult <> DialogResult.None Then Continue For
                                          Dim Grid As DataGridView = Find(Of DataGridView)(Dialog, "DataGridView12")
                                          ' The dialog reads the scanner while it loads.
                                          If Grid.Rows.Count < 10 AndAlso Waited.ElapsedMilliseconds < 20000 Then Continue For
                                          Read.Clear()
                                          For Each Row As DataGridViewRow In Grid.Rows
                                              Read.Add(Row.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray)
                                          Next
                                          If Edit Then
                                              Edit = False
                                              Grid.Rows(0).Cells("SearchName").Value = "Air"
                                              Grid.Rows(0).Cells("LowerFrequency").Value = "108.0000"
                                              Grid.Rows(0).Cells("SearchStatus").Value = False
                                              Grid.Rows(0).Cells("AGCDigital").Value = True
                                              Find(Of Button)(Dialog, "Button1").PerformClick()
                                          End If
                                          Find(Of Button)(Dialog, "Button2").PerformClick()
                                      Next
                                      User.Start()
                                  End Sub
            User.Start()
            Find(Of TabControl)(Main.fMain, "TabControl1").SelectedTab = CType(Main.DynamicBandScope1.Parent, TabPage)
            Application.DoEvents()
            Dim Open As Button = Find(Of Button)(Main.DynamicBandScope1, "Button3")
            Open.PerformClick()
            Assert.Equal(10, Read.Count)
            Assert.Equal({"1", "SEARCH 1", True, "25.0000", "54.0000"}, Read(0).Take(5).ToArray)
            Assert.Equal("10", Read(9)(0))
            Open.PerformClick()
            User.Stop()
            Assert.Equal({"1", "Air", False, "108.0000", "54.0000"}, Read(0).Take(5).ToArray)
            Assert.Equal(True, Read(0)(20))
            Assert.Equal({"2", "SEARCH 2", True}, Read(1).Take(3).ToArray)
            Assert.Equal(False, Read(1)(20))
        Finally
            DatabaseDTests.EndMain()
            StandIn.Kill()
        End Try
    End Sub

End Class
