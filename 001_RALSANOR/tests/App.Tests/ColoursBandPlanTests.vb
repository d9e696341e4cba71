Imports System.Drawing
Imports System.Reflection

''' <summary>
''' The display colour selector (the Sentinel profile.cfg colours) and the band plan dialog, each
''' through the window a user opens.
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
            ClickMenu(Main.fMain.MainMenuStrip.Items, "ColorSelectorToolStripMenuItem")
            Application.DoEvents()
            Dim Selector As Form = Application.OpenForms.Cast(Of Form).First(Function(f) f.Name = "FrmColorSelector")
            Assert.Equal(2, Main.SDSDisplayColors.Count)

            ' The user clicks the first field of the simple layout, then red in the text palette.
            Dim A1 As DisplayColorSelector = Find(Of DisplayColorSelector)(Selector, "A1_DisplayColorSelector")
            Dim Field As Rectangle = A1._softkeyrect(0)
            Raise(A1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Field.X + 1, Field.Y + 1, 0))
            Dim Picker As ColorPicker = Find(Of ColorPicker)(Selector, "FG_ColorPicker")
            Dim Red As Label = Picker.Label.First(Function(l) l.BackColor.ToArgb = Color.Red.ToArgb)
            Raise(Red, "OnClick", EventArgs.Empty)
            Assert.True(Main.SDSDisplayColorsChanged)

            Find(Of Button)(Selector, "Button2").PerformClick()
            Assert.False(Main.SDSDisplayColorsChanged)
            Dim Lines() As String = File.ReadAllLines(Profile)
            Assert.Equal("Version" & vbTab & "1.00", Lines(0))
            Assert.Equal("DispColors" & vbTab & "ColorLayoutId=1" & vbTab & "Ln=01" & vbTab & "Pos=001" & vbTab & "FF0000" & vbTab & "000000", Lines(1))
            Assert.EndsWith("00FF00" & vbTab & "000000", Lines(2))
            Selector.Close()
        Finally
            Main.fMain.Close()
            Main.fMain.Dispose()
            Main.SDSDisplayColors = Nothing
            Main.SDSDisplayColorsChanged = False
        End Try
    End Sub

    <Fact>
    Public Sub BandPlanOkReturnsTheEditedPlanAndCloseReturnsNothing()
        Main.IsDarkMode = False
        If Main.dmMain Is Nothing Then Main.dmMain = New FrmMain
        Dim Plan As String = DMADefaults.GetMCPDefaults2()
        Using Frm As New FrmBandPlan_B
            Frm.Tag = Plan
            Frm.Show()
            Application.DoEvents()
            Find(Of TextBox)(Frm, "TextBoxBP1").Text = "851.0125"
            Find(Of TextBox)(Frm, "TextBoxBP2").Text = "860.9875"
            Find(Of ComboBox)(Frm, "ComboBoxBP3").Text = "12.5K"
            Find(Of Button)(Frm, "Button2").PerformClick()
            Dim Fields() As String = CStr(Frm.Tag).Split(","c)
            Assert.Equal(26, Fields.Length)
            Assert.Equal("MCP", Fields(0))
            Assert.Equal({"08510125", "08609875", "1250", "0"}, Fields.Skip(2).Take(4).ToArray)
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

End Class
