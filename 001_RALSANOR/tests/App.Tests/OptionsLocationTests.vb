Imports System.Drawing

''' <summary>
''' The Options dialog (its OK and Cancel paths, and the file the values are kept in), the
''' Location Converter's degree conversions and the FCC callsign lookup, each through the form a
''' user opens.
''' </summary>
<Collection("Main")>
Public Class OptionsLocationTests

    Private Shared Function Find(Of T As Control)(Form As Form, Name As String) As T
        Return CType(Form.Controls.Find(Name, True)(0), T)
    End Function

    <Fact>
    Public Sub OptionsOkKeepsTheShownValuesAndCancelDropsTheChanges()
        Main.ProgramDataFilesPath = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Main.ProgramDataFilesPath)
        Main.VirtualScanner1 = Nothing
        Main._RadioType = Main.RadioType.SDS200
        Main.CommPort = "NONE"
        ' Light mode: Mono cannot draw the dark combo boxes.
        Main.DarkModeMode = 0
        Main.IsDarkMode = False
        Main.fMain = New FrmMain
        Main.dmMain = Main.fMain
        Main.WSAutoStart = False
        Main.DisplayForeColor = Color.Black
        ' A column this model does not list keeps its hidden bit.
        Const Unlisted As Integer = 1 << 30
        Main.HistoryHideColumns = Unlisted
        Dim Hidden As Integer
        Try
            Main.fMain.Show()
            Using Options As New FrmOptions
                Options.Show()
                Application.DoEvents()
                Assert.False(Find(Of CheckBox)(Options, "CheckBox28").Checked)
                Assert.Equal("Black", Find(Of ComboBox)(Options, "ComboBox1").Text)
                Find(Of CheckBox)(Options, "CheckBox28").Checked = True
                Find(Of ComboBox)(Options, "ComboBox1").Text = "Red"
                Assert.True(Find(Of CheckedListBox)(Options, "CheckedListBox1").Items.Count > 0)
                Find(Of CheckedListBox)(Options, "CheckedListBox1").SetItemChecked(0, True)
                Hidden = CType(Find(Of CheckedListBox)(Options, "CheckedListBox1").Items(0), GridColumns).Count
                Find(Of Button)(Options, "Button3").PerformClick()
            End Using
            Assert.True(Main.WSAutoStart)
            Assert.Equal(Color.Red, Main.DisplayForeColor)
            Assert.Equal(Unlisted Or Hidden, Main.HistoryHideColumns)

            ' OK wrote the options file: the values come back on the next start.
            Main.WSAutoStart = False
            Main.DisplayForeColor = Color.Black
            Main.LoadOptions()
            Assert.True(Main.WSAutoStart)
            Assert.Equal("Red", Main.DisplayForeColor.Name)

            Using Options As New FrmOptions
                Options.Show()
                Application.DoEvents()
                Assert.True(Find(Of CheckBox)(Options, "CheckBox28").Checked)
                Find(Of CheckBox)(Options, "CheckBox28").Checked = False
                Find(Of Button)(Options, "Button1").PerformClick()
            End Using
            Assert.True(Main.WSAutoStart)
        Finally
            Main.fMain.Close()
            Main.fMain.Dispose()
            Main.WSAutoStart = False
            Main.DisplayForeColor = Color.Black
            Main.HistoryHideColumns = 0
        End Try
    End Sub

    <Fact>
    Public Sub LocationConverterTurnsDegreesIntoDegreesMinutesSecondsAndBack()
        Main.IsDarkMode = False
        If Main.dmMain Is Nothing Then Main.dmMain = New FrmMain
        Using Converter As New FrmLocationConverter
            Converter.Show()
            Find(Of TextBox)(Converter, "TextBox_LC_1").Text = "45.504167"
            Assert.Equal({"45", "30", "15.00"}, {Find(Of TextBox)(Converter, "TextBox_LC_2").Text, Find(Of TextBox)(Converter, "TextBox_LC_3").Text, Find(Of TextBox)(Converter, "TextBox_LC_4").Text})

            ' West is a minus sign on the degrees; minutes and seconds add to its size.
            Find(Of TextBox)(Converter, "TextBox_LC_6").Text = "-122"
            Find(Of TextBox)(Converter, "TextBox_LC_7").Text = "48"
            Find(Of TextBox)(Converter, "TextBox_LC_8").Text = "52"
            Assert.Equal("-122.814444", Find(Of TextBox)(Converter, "TextBox_LC_5").Text)

            Find(Of Button)(Converter, "Button2").PerformClick()
            Assert.Equal("45° 30' 15.00", Clipboard.GetText)
            Find(Of Button)(Converter, "Button1").PerformClick()
            Assert.Equal("-122.814444", Clipboard.GetText)

            ' Seconds that round to 60 carry into the minutes.
            Find(Of TextBox)(Converter, "TextBox_LC_1").Text = "45.016666"
            Assert.Equal({"45", "01", "00.00"}, {Find(Of TextBox)(Converter, "TextBox_LC_2").Text, Find(Of TextBox)(Converter, "TextBox_LC_3").Text, Find(Of TextBox)(Converter, "TextBox_LC_4").Text})
        End Using
    End Sub

    Private Shared Sub ClickMenu(Items As ToolStripItemCollection, Name As String)
        For Each Item As ToolStripItem In Items
            If Item.Name = Name Then Item.PerformClick()
            If TypeOf Item Is ToolStripMenuItem Then ClickMenu(CType(Item, ToolStripMenuItem).DropDownItems, Name)
        Next
    End Sub

    <Fact>
    Public Sub CallsignSearchShowsTheLicenceFromTheServiceAndAnEmptyCallsignNothing()
        Dim Server As Process = CType(GetType(ImportTests).GetMethod("StartRadioReference", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing), Process)
        Main.RRUsername = "demo"
        Main.RRPassword = "demo123"
        Main.IsDarkMode = False
        Try
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
            ClickMenu(Main.fMain.MainMenuStrip.Items, "FavoritesEditorToolStripMenuItem")
            ClickMenu(Main.DynDB_C.MainMenuStrip.Items, "ImportRRMenuItem")
            Application.DoEvents()
            Dim Import As FrmImportRR_A_B_C_D = Main.FrmImportRR1
            ' A first start has no saved size: the window keeps its own.
            Assert.Equal(Import.MinimumSize, Import.Size)
            Find(Of Button)(Import, "Button1").PerformClick()
            Find(Of TabControl)(Import, "TabControl1").SelectedIndex = 1
            Application.DoEvents()
            Find(Of RadioButton)(Import, "RadioButton2002").Checked = True
            Dim Results As TextBox = Find(Of TextBox)(Import, "TextBox101")
            Find(Of Button)(Import, "Button2001").PerformClick()
            Assert.StartsWith("-----", Results.Text)
            Assert.False(Find(Of Button)(Import, "Button2002").Enabled)

            Find(Of TextBox)(Import, "TextBox2001Call").Text = "KQB683"
            Find(Of Button)(Import, "Button2001").PerformClick()
            Assert.StartsWith("Callsign: KQB683", Results.Text)
            Assert.Contains("License: Franklin County Board of Commissioners", Results.Text)
            Assert.Contains("Radio Service: PW - Public Safety Pool, Conventional", Results.Text)
            Assert.True(Find(Of Button)(Import, "Button2002").Enabled)

            ' Searching by coordinates, the latitude box takes a minus sign.
            Find(Of RadioButton)(Import, "RadioButton2003").Checked = True
            Dim Minus As New KeyPressEventArgs("-"c)
            GetType(TextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(Of TextBox)(Import, "TextBox2002"), {Minus})
            Assert.False(Minus.Handled)
            Import.Close()
            Main.DynDB_C.Close()
        Finally
            DatabaseDTests.EndMain()
            Server.Kill()
        End Try
    End Sub

End Class
