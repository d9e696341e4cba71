''' <summary>
''' The start sequence: Main.Start up to the main window for each scanner family, and the trial
''' check that stops the start once the trial has run out.
''' </summary>
<Collection("Main")>
Public Class StartTests

    ''' <summary>Runs Action on the UI thread once the modal splash is up.</summary>
    Private Shared Sub WhenSplashShows(Action As Action(Of FrmSplash))
        Dim Waiter As New Timer With {.Interval = 200}
        AddHandler Waiter.Tick, Sub()
                                    Dim Splash As FrmSplash = Application.OpenForms.OfType(Of FrmSplash).FirstOrDefault
                                    If Splash Is Nothing OrElse Not Splash.Visible Then Exit Sub
                                    Waiter.Stop()
                                    Action(Splash)
                                End Sub
        Waiter.Start()
    End Sub

    Private Shared Function NewDataFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder & Path.DirectorySeparatorChar
    End Function

    <Theory>
    <InlineData(Main.RadioType.BC250D, 1)>
    <InlineData(Main.RadioType.BCD996XT, 2)>
    <InlineData(Main.RadioType.BCD536HP, 3)>
    <InlineData(Main.RadioType.SDS200, 4)>
    <InlineData(Main.RadioType.UBC125XLT, 5)>
    Public Sub StartReachesTheMainWindowForTheModelsFamily(Model As Main.RadioType, Family As Integer)
        Main.ProgramDataFilesPath = NewDataFolder()
        ' Each run stands for a fresh process: the panel the last main window held went with it.
        Main.fMain = Nothing
        Main.VirtualScanner1 = Nothing
        Main._RadioType = Model
        Main.CommPort = "NONE"
        Dim TrialText As String = String.Empty
        WhenSplashShows(Sub(Splash)
                            TrialText = Splash.Controls.Find("Label4", True)(0).Text
                            CType(Splash.Controls.Find("Button2", True)(0), Button).PerformClick()
                        End Sub)

        Assert.True(Main.Start())
        Assert.Contains("30 days left on trial", TrialText)
        Assert.Equal(30, Main.DaysLeft)
        Main.fMain.Show()
        Application.DoEvents()

        Assert.Same(Main.fMain, Main.dmMain)
        Assert.Equal(Model, Main._RadioType)
        Assert.Equal(Family, Main.ScannerClass)
        Assert.False(Application.OpenForms.OfType(Of FrmSplash).Any)
        Main.fMain.Close()
        Main.fMain.Dispose()
    End Sub

    <Fact>
    Public Sub AnExpiredTrialStopsAtTheSplashAndNoKeyIsAccepted()
        Main.ProgramDataFilesPath = NewDataFolder()
        File.WriteAllText(Main.ProgramDataFilesPath & PSS.FirstRunFileName, Date.UtcNow.AddDays(-31).ToString("o"))
        Main.fMain = Nothing
        Dim Key As FrmKey = Nothing
        Dim Refused As Boolean
        ' On the expired splash the user types a key into FrmKey, then closes the splash.
        WhenSplashShows(Sub(Splash)
                            Key = New FrmKey
                            Key.Controls.Find("TextBox1", False)(0).Text = "Some Name"
                            Key.Controls.Find("TextBox2", False)(0).Text = "0123-4567-89AB"
                            Refused = Not Key.EnterKey()
                            Splash.Close()
                        End Sub)

        Assert.False(Main.Start())
        Assert.True(Main.DaysLeft < 0)
        Assert.True(Refused)
        Assert.Equal("The key is not valid.", Key.Controls.Find("Label3", False)(0).Text)
        Assert.Null(Main.fMain)
        Key.Dispose()
    End Sub

    <Fact>
    Public Sub TheTrialCountsThirtyDaysFromTheFirstRunRecord()
        Dim Folder As String = NewDataFolder()
        Assert.Equal(PSS.TrialDays, PSS.TrialDaysLeft(Folder))
        Assert.Equal(PSS.TrialDays, PSS.TrialDaysLeft(Folder))

        File.WriteAllText(Folder & PSS.FirstRunFileName, Date.UtcNow.AddDays(-29.5).ToString("o"))
        Assert.Equal(1, PSS.TrialDaysLeft(Folder))
        File.WriteAllText(Folder & PSS.FirstRunFileName, Date.UtcNow.AddDays(-31).ToString("o"))
        Assert.True(PSS.TrialDaysLeft(Folder) < 0)
        ' A record dated ahead of the clock, or one that is no date, does not restart the trial.
        File.WriteAllText(Folder & PSS.FirstRunFileName, Date.UtcNow.AddDays(5).ToString("o"))
        Assert.True(PSS.TrialDaysLeft(Folder) < 0)
        File.WriteAllText(Folder & PSS.FirstRunFileName, "none")
        Assert.True(PSS.TrialDaysLeft(Folder) < 0)
    End Sub

End Class

''' <summary>
''' The option values that the start reads: what SaveOptions writes, LoadOptions brings back.
''' </summary>
<Collection("Main")>
Public Class OptionsTests

    <Fact>
    Public Sub SavedOptionsComeBackOnTheNextStart()
        Main.ProgramDataFilesPath = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Main._RadioType = Main.RadioType.SDS100
        Main.CommPort = "URL"
        Main.KeyColor = Drawing.Color.Red
        Main.DarkModeMode = 1
        Main.MilitaryTime = True
        Main.HistoryGridLoop = "2 Days"
        Main.AlertColorsList = New List(Of String()) From {New String() {"1", "Red"}, New String() {"2", "Blue"}}
        Main.HotkeysEnabled = True
        Main.CChLogFolder = "/tmp/cch"
        Main.SaveOptions()

        Main._RadioType = Main.RadioType.BC250D
        Main.CommPort = "NONE"
        Main.KeyColor = Drawing.Color.Lime
        Main.DarkModeMode = 0
        Main.MilitaryTime = False
        Main.HistoryGridLoop = "Off"
        Main.AlertColorsList = New List(Of String())
        Main.HotkeysEnabled = False
        Main.CChLogFolder = String.Empty
        Main.LoadOptions()

        Assert.Equal(Main.RadioType.SDS100, Main._RadioType)
        Assert.Equal("URL", Main.CommPort)
        Assert.Equal(Drawing.Color.Red, Main.KeyColor)
        Assert.Equal(1, Main.DarkModeMode)
        Assert.True(Main.MilitaryTime)
        Assert.Equal("2 Days", Main.HistoryGridLoop)
        Assert.Equal("Blue", Main.AlertColorsList(1)(1))
        Assert.True(Main.HotkeysEnabled)
        Assert.Equal("/tmp/cch", Main.CChLogFolder)
        Main.HotkeysEnabled = False
    End Sub

End Class
