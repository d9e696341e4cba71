''' <summary>
''' The log grids of the main window: the History grid filled from the scanner's polls, its hit and
''' row rules, the timed options (auto delete, seconds delete, midnight reset), the lines written
''' to file, the rows kept for the next start, the header-click sort of the four grids, the rows
''' a right-click keeps selected for the grid menu, and the values typed or replaced in a grid.
''' </summary>
<Collection("Main")>
Public Class LogGridsTests

    ''' <summary>One poll reply (GLG) of a BCD536HP: the channel heard when Active, with its frequency or talk group and tone.</summary>
    Private Shared Sub Hear(Channel As String, FreqTGID As String, Active As Boolean, Optional Tone As String = "")
        Main.fMain.rxReturnPoll = "GLG," & FreqTGID & ",FM,0," & Tone & ",County Public Safety,Fire," & Channel & "," & If(Active, "1", "0") & vbCr
        Main.fMain.ProcessRXData()
    End Sub

    Private Shared Function Grid(Name As String) As DataGridView
        Return CType(Main.fMain.Controls.Find(Name, True)(0), DataGridView)
    End Function

    ''' <summary>A click on a column header of the grid, a left one unless told.</summary>
    Private Shared Sub ClickHeader(Grid As DataGridView, Column As String, Optional Button As MouseButtons = MouseButtons.Left)
        Dim e As New DataGridViewCellMouseEventArgs(Grid.Columns(Column).Index, -1, 5, 5, New MouseEventArgs(Button, 1, 5, 5, 0))
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {e})
    End Sub

    ''' <summary>A mouse button pressed on a cell of the grid's first row, its page shown.</summary>
    Private Shared Sub ClickCell(Grid As DataGridView, Column As String, Button As MouseButtons)
        CType(Grid.Parent.Parent, TabControl).SelectedTab = CType(Grid.Parent, TabPage)
        Dim Cell As Drawing.Rectangle = Grid.GetCellDisplayRectangle(Grid.Columns(Column).Index, 0, False)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {New MouseEventArgs(Button, 1, Cell.X + 5, Cell.Y + 5, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>Replace Rows Selected of Find &amp; Replace, opened from the grid's menu: Value goes to Column of the rows selected.</summary>
    Private Shared Function ReplaceRowsSelected(Grid As DataGridView, Column As String, Value As String) As FrmFindReplace
        CType(Grid.Parent.Parent, TabControl).SelectedTab = CType(Grid.Parent, TabPage)
        Grid.ContextMenuStrip.Items(0).PerformClick()
        Dim Frm As FrmFindReplace = Main.FrmFindReplace1
        Application.DoEvents()
        Frm.ComboBox3.SelectedItem = Frm.ComboBox3.Items.Cast(Of MyList).First(Function(i) i.HiddenData = Column)
        Frm.TextBoxFR2.Text = Value
        AudioServerTests.AnsweringMessages(Sub() Frm.Button6.PerformClick())
        Return Frm
    End Function

    Private Shared Sub StartLogging()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Main.HistoryFolder = Main.ProgramDataFilesPath & "History" & Path.DirectorySeparatorChar
        ClearLists()
    End Sub

    ''' <summary>Ends the window and puts back the options the tests change.</summary>
    Private Shared Sub EndLogging()
        DatabaseDTests.EndMain()
        ClearLists()
        Main.HistoryAutoSort = False : Main.HistoryWaitForTone = False : Main.DisableLoggingHistory = False
        Main.HistorySecondsDelete = "Off" : Main.RecordSecondsDelete = "Off" : Main.HistoryGridLoop = "Off" : Main.RecordGridLoop = "0:0"
        Main.ResetHitCounterHistory = False : Main.HistoryLogToFile = False : Main.HistoryGridLogToFile = False : Main.RecorderGridLogToFile = False
        Main.ToFileDelimiter = 0 : Main.ToFileCustomDelimiter = String.Empty : Main.ToFileDontPadTrailingSpaces = False : Main.LoadHisStartUp = False : Main.LoadRecStartUp = False
    End Sub

    Private Shared Sub ClearLists()
        For Each List As IList In {General.HistoryList, General.RecordList, General.UIDList, General.FTOList}
            List.Clear()
        Next
        General.HistoryList.SortName = String.Empty
        General.HistoryList.PreviousSortName = String.Empty
    End Sub

    <Fact>
    Public Sub ChannelsHeardFillTheHistoryGridWithRisingHitsSortedOnTheLastSortedColumn()
        StartLogging()
        Try
            Main.HistoryAutoSort = True
            For Each Heard As String() In {({"Fire Dispatch", "0154.4300"}), ({"Police", "0460.1250"}), ({"Fire Dispatch", "0154.4300"}), ({"Tower", "0118.3000"}), ({"Fire Dispatch", "0154.4300"}), ({"Police", "0460.1250"})}
                Hear(Heard(0), Heard(1), True)
                Hear(Heard(0), Heard(1), False)
                ' The user sorts on Hits, descending, after the first two channels.
                If General.HistoryList.Count = 2 AndAlso General.HistoryList.SortName = String.Empty Then
                    ClickHeader(Grid("DataGridView6"), "Hits")
                    ClickHeader(Grid("DataGridView6"), "Hits")
                End If
            Next
            Assert.Equal({"Fire Dispatch:3", "Police:2", "Tower:1"}, General.HistoryList.Select(Function(r) r.ChannelTextTag & ":" & r.Hits).ToArray)
            Dim Row As HistoryData = General.HistoryList(0)
            Assert.Equal("0154.4300", Row.Frequency)
            Assert.Equal("County Public Safety", Row.SystemTextTag)
            Assert.Equal("Fire", Row.GroupTextTag)
            Assert.Equal(3, Grid("DataGridView6").RowCount)
            Assert.Equal("Police", Grid("DataGridView6").Rows(1).Cells("ChannelTextTag").Value)
        Finally
            EndLogging()
        End Try
    End Sub

    <Fact>
    Public Sub AHitCountsOnTheRowOfTheSameChannelToneOrTalkGroup()
        StartLogging()
        Try
            ' Without Wait For Tones a frequency is one row whatever its tone; a talk group has its own.
            Hear("Fire", "0154.4300", True, "100.0")
            Hear("Fire", "0154.4300", True, "67.0")
            Hear("Fire", "0154.4300", False)
            Hear("Fire", "0154.4300", True, "67.0")
            Hear("Metro", "1201", True)
            Hear("Metro", "1201", False)
            Assert.Equal({"1201:1", "0154.4300:2"}, General.HistoryList.Select(Function(r) If(r.TalkGroup <> String.Empty, r.TalkGroup, r.Frequency) & ":" & r.Hits).ToArray)
            ' With Wait For Tones a conventional channel waits for its tone (code 0 is none), and each tone has its row.
            General.HistoryList.Clear()
            Main.HistoryWaitForTone = True
            Hear("Fire", "0154.4300", True, "0")
            Assert.Empty(General.HistoryList)
            Hear("Fire", "0154.4300", True, "100.0")
            Hear("Fire", "0154.4300", False)
            Hear("Fire", "0154.4300", True, "67.0")
            Hear("Fire", "0154.4300", False)
            Assert.Equal({"67.0", "100.0"}, General.HistoryList.Select(Function(r) r.Tone).ToArray)
            ' Disable Grid Logging logs nothing.
            Main.DisableLoggingHistory = True
            Hear("Police", "0460.1250", True, "100.0")
            Assert.Equal(2, General.HistoryList.Count)
        Finally
            EndLogging()
        End Try
    End Sub

    <Fact>
    Public Sub ShortOldAndMidnightRowsFollowTheGridOptions()
        StartLogging()
        Dim Folder As String = Main.ProgramDataFilesPath
        Try
            ' Delete < 2 Seconds: a transmission shorter than that leaves the History grid, and a
            ' recording shorter than 2 seconds leaves its grid with its file.
            Main.HistorySecondsDelete = "2 Seconds"
            Hear("Fire", "0154.4300", True)
            Hear("Fire", "0154.4300", False)
            Assert.Empty(General.HistoryList)
            Main.RecordSecondsDelete = "2 Seconds"
            File.WriteAllText(Folder & "Short.wav", "recorded")
            General.RecordList.Add(New RecordingData("Short.wav", "False", "", "", "", "", "00:00:01", "", "", "", "", "", "", "", Folder, "Record", "", "", ""))
            Call New Recorder().StopRecordLogging(1)
            Assert.Empty(General.RecordList)
            Assert.False(File.Exists(Folder & "Short.wav"))

            ' Grid Auto Delete 1 Hour and Recordings Auto Delete 1 day: older rows go, the recordings with their files.
            Main.HistoryGridLoop = "1 Hour"
            Main.RecordGridLoop = "1:0"
            Dim Ended = Function(Hours As Integer) Now.AddHours(-Hours).ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            General.HistoryList.AddRange({New HistoryData With {.Frequency = "1", .EndDateTime = Ended(2)}, New HistoryData With {.Frequency = "2", .EndDateTime = Ended(0)}})
            File.WriteAllText(Folder & "Old.wav", "recorded")
            General.RecordList.Add(New RecordingData("Old.wav", "False", "", "", "", "", "", "", "", "", "", Ended(25), "", "", Folder, "", "", "", ""))
            General.RecordList.Add(New RecordingData("New.wav", "False", "", "", "", "", "", "", "", "", "", Ended(23), "", "", Folder, "", "", "", ""))
            Main.fMain.LogGrids1.AutoDelete(Now)
            Assert.Equal("2", General.HistoryList.Single.Frequency)
            Assert.Equal("New.wav", General.RecordList.Single.Filename)
            Assert.False(File.Exists(Folder & "Old.wav"))

            ' Reset Hit Counter At Midnight: the hits start again when the day changes.
            Main.ResetHitCounterHistory = True
            Main.fMain.LogGrids1.Tick(#1/1/2026 11:59:58 PM#)
            General.HistoryList.Single.Hits = "7"
            Main.fMain.LogGrids1.Tick(#1/1/2026 11:59:59 PM#)
            Assert.Equal("7", General.HistoryList.Single.Hits)
            Main.fMain.LogGrids1.Tick(#1/2/2026 12:00:01 AM#)
            Assert.Equal("0", General.HistoryList.Single.Hits)
        Finally
            EndLogging()
        End Try
    End Sub

    <Fact>
    Public Sub HitsAndHourlyCopiesAreWrittenWithTheChosenDelimiter()
        StartLogging()
        Try
            ' Logging To "History Log.txt": each hit ends in a line, the fields padded to their column.
            Main.HistoryLogToFile = True
            Main.ToFileDelimiter = 1
            Hear("Fire Dispatch", "0154.4300", True)
            Hear("Fire Dispatch", "0154.4300", False)
            Dim Lines() As String = File.ReadAllLines(Main.HistoryFolder & "History Log.txt")
            Assert.Equal(2, Lines.Length)
            Assert.StartsWith("Talk Group ID,Frequency,Tone,RSSI,Mod.,", Lines(0))
            Assert.StartsWith("             ,0154.4300,    ,    ,FM  ,", Lines(1))
            Assert.Contains(",Fire Dispatch,", Lines(1))

            ' The hourly step copies each grid whose option is on, here with a custom delimiter and no padding.
            Main.fMain.LogGrids1.Tick(#1/1/2026 10:59:58 AM#)
            Main.HistoryGridLogToFile = True
            Main.RecorderGridLogToFile = True
            Main.ToFileDelimiter = 2
            Main.ToFileCustomDelimiter = "|"
            Main.ToFileDontPadTrailingSpaces = True
            General.RecordList.Add(New RecordingData("Fire.wav", "False", "", "", "154.43", "", "00:00:05", "County", "", "", "", "", "", "", "", "", "", "", ""))
            Main.fMain.LogGrids1.Tick(#1/1/2026 10:59:59 AM#)
            Assert.False(File.Exists(Main.HistoryFolder & "History Grid Log.txt"))
            Main.fMain.LogGrids1.Tick(#1/1/2026 11:00:00 AM#)
            Lines = File.ReadAllLines(Main.HistoryFolder & "History Grid Log.txt")
            Assert.StartsWith("Talk Group ID|Frequency|Tone|RSSI|Mod.|", Lines(0))
            Assert.StartsWith("|0154.4300|||FM|", Lines(1))
            Lines = File.ReadAllLines(Main.HistoryFolder & "Recorder Grid Log.txt")
            Assert.StartsWith("File Name (Editable)|Save|Talk Group ID|Frequency|Tone|Duration|Favorite / System / Site|", Lines(0))
            Assert.StartsWith("Fire.wav|False||154.43||00:00:05|County|", Lines(1))
            Assert.False(File.Exists(Main.HistoryFolder & "UID Grid Log.txt"))
        Finally
            EndLogging()
        End Try
    End Sub

    <Fact>
    Public Sub LoadLoggingDataAndLoadRecordingsBringTheRowsAndTheirCountBackAfterARestart()
        StartLogging()
        Dim Folder As String = Main.ProgramDataFilesPath
        Try
            Hear("Fire Dispatch", "0154.4300", True)
            Hear("Fire Dispatch", "0154.4300", False)
            General.RecordList.AddRange({New RecordingData("a.wav", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""), New RecordingData("b.wav", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")})
            DatabaseDTests.EndMain()
            ClearLists()
            Main.LoadHisStartUp = True
            Main.LoadRecStartUp = True
            Main.ProgramDataFilesPath = Folder
            Main.fMain = New FrmMain
            Main.dmMain = Main.fMain
            Main.ProgramFinishedLoading = True
            Main.fMain.Show()
            Application.DoEvents()
            Dim Row As HistoryData = General.HistoryList.Single
            Assert.Equal("Fire Dispatch", Row.ChannelTextTag)
            Assert.Equal("1", Row.Hits)
            Assert.Equal(1, Grid("DataGridView6").RowCount)
            Assert.Equal("2", CType(Main.fMain.Controls.Find("Label59", True)(0), Label).Text)
        Finally
            EndLogging()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRowsSelectedTakesTheRowsFromTheHistoryRecordingsAndUIDListsAndCountsTheRecordingsAndUIDRows()
        StartLogging()
        Try
            General.HistoryList.AddRange({New HistoryData With {.Frequency = "1"}, New HistoryData With {.Frequency = "2"}})
            General.RecordList.AddRange({New RecordingData("1", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""), New RecordingData("2", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")})
            General.UIDList.AddRange({New UIDData("1", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""), New UIDData("2", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")})
            Main.fMain.UpdateLogGridRows()
            Assert.Equal("2", CType(Main.fMain.Controls.Find("Label108", True)(0), Label).Text)
            For Each Name As String In {"DataGridView6", "DataGridView9", "DataGridView16"}
                Grid(Name).ClearSelection()
                Grid(Name).Rows(0).Selected = True
            Next
            Main.fMain.DeleteHistoryRowsSelected(True)
            Main.fMain.DeleteRecordFilesSelected(True)
            Main.fMain.DeleteUIDRowsSelected(True)
            Assert.Equal("2", General.HistoryList.Single.Frequency)
            Assert.Equal("2", General.UIDList.Single.UIDBefore)
            Assert.Equal("2", General.RecordList.Single.Filename)
            Assert.Equal({"1", "1"}, {"Label59", "Label108"}.Select(Function(n) CType(Main.fMain.Controls.Find(n, True)(0), Label).Text).ToArray)
        Finally
            EndLogging()
        End Try
    End Sub

    <Fact>
    Public Sub ARightClickKeepsTheSelectedRowsForReplaceAndDeleteAndAHeaderRightClickSortsNothing()
        StartLogging()
        Try
            General.HistoryList.AddRange({New HistoryData With {.Frequency = "3"}, New HistoryData With {.Frequency = "1"}, New HistoryData With {.Frequency = "2"}})
            Main.fMain.UpdateLogGridRows()
            Dim History As DataGridView = Grid("DataGridView6")
            ClickHeader(History, "Frequency", MouseButtons.Right)
            Assert.Equal("3", General.HistoryList(0).Frequency)
            ' The first row's frequency is clicked, the third row added to the selection, and the
            ' frequency right-clicked, which under Mono opens the current cell's editor.
            ClickCell(History, "Frequency", MouseButtons.Left)
            History.Rows(2).Selected = True
            ClickCell(History, "Frequency", MouseButtons.Right)
            Dim Frm As FrmFindReplace = ReplaceRowsSelected(History, "ChannelTextTag", "Dispatch")
            Assert.Equal({"Dispatch", "", "Dispatch"}, General.HistoryList.Select(Function(r) r.ChannelTextTag).ToArray)
            AudioServerTests.AnsweringMessages(Sub() Frm.Button7.PerformClick())
            Frm.Close()
            ' A click elsewhere writes no deleted row's text into the row now first.
            ClickCell(History, "Tone", MouseButtons.Left)
            Assert.Equal("1", General.HistoryList.Single.Frequency)
        Finally
            EndLogging()
        End Try
    End Sub

    <Fact>
    Public Sub NotesTypedAndReplacedOnTheRecordingsGridStayWithTheirRows()
        StartLogging()
        Try
            General.RecordList.AddRange({New RecordingData("a.wav", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""), New RecordingData("b.wav", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "")})
            Main.fMain.UpdateLogGridRows()
            Dim Recordings As DataGridView = Grid("DataGridView9")
            ' Notes typed in the first row, then Replace Rows Selected on the second.
            Recordings.CurrentCell = Recordings.Rows(0).Cells("Notes")
            Recordings.BeginEdit(True)
            Recordings.EditingControl.Text = "Siren"
            Recordings.EndEdit()
            Recordings.ClearSelection()
            Recordings.Rows(1).Selected = True
            ReplaceRowsSelected(Recordings, "Notes", "Engine 2").Close()
            Assert.Equal({"Siren", "Engine 2"}, General.RecordList.Select(Function(r) r.Notes).ToArray)
            Assert.Equal("Siren", Recordings.Rows(0).Cells("Notes").Value)
        Finally
            EndLogging()
        End Try
    End Sub

    <Fact>
    Public Sub AHeaderClickSortsEachLogGridWithThePreviousColumnBreakingTies()
        StartLogging()
        Try
            General.RecordList.AddRange({New RecordingData("c", "", "", "", "460.1", "", "", "", "", "", "", "", "", "", "", "", "", "", ""),
                                         New RecordingData("b", "", "", "", "154.43", "", "", "", "", "", "", "", "", "", "", "", "", "", ""),
                                         New RecordingData("a", "", "", "", "154.43", "", "", "", "", "", "", "", "", "", "", "", "", "", "")})
            General.HistoryList.AddRange({New HistoryData With {.Frequency = "460.1"}, New HistoryData With {.Frequency = "154.43"}})
            General.UIDList.AddRange({New UIDData("", "", "", "", "", "", "", "", "", "", "", "", "", "460.1", "", "", ""), New UIDData("", "", "", "", "", "", "", "", "", "", "", "", "", "154.43", "", "", "")})
            General.FTOList.AddRange({New FTOData With {.Frequency = "460.1"}, New FTOData With {.Frequency = "154.43"}})
            Main.fMain.UpdateLogGridRows()
            For Each Name As String In {"DataGridView6", "DataGridView9", "DataGridView16", "DataGridView17"}
                ClickHeader(Grid(Name), "Frequency")
                Assert.Equal("154.43", Grid(Name).Rows(0).Cells("Frequency").Value)
                Assert.Equal(SortOrder.Ascending, Grid(Name).Columns("Frequency").HeaderCell.SortGlyphDirection)
            Next
            ' A second click turns the order round; a sort on another column keeps the one before
            ' to break its ties.
            Dim Recordings As DataGridView = Grid("DataGridView9")
            ClickHeader(Recordings, "Frequency")
            Assert.Equal("c", General.RecordList(0).Filename)
            Assert.Equal(SortOrder.Descending, Recordings.Columns("Frequency").HeaderCell.SortGlyphDirection)
            ClickHeader(Recordings, "Filename")
            ClickHeader(Recordings, "Frequency")
            Assert.Equal({"a", "b", "c"}, General.RecordList.Select(Function(r) r.Filename).ToArray)
            Assert.Equal(SortOrder.None, Recordings.Columns("Filename").HeaderCell.SortGlyphDirection)
            ' Turned round, the History grid's Frequency sort keeps its ties in the Channel order sorted before.
            Dim History As DataGridView = Grid("DataGridView6")
            General.HistoryList.AddRange({New HistoryData With {.Frequency = "154.43", .Channel = "2"}, New HistoryData With {.Frequency = "154.43", .Channel = "1"}})
            ClickHeader(History, "Channel")
            ClickHeader(History, "Frequency")
            ClickHeader(History, "Frequency")
            Assert.Equal({"460.1:", "154.43:", "154.43:1", "154.43:2"}, General.HistoryList.Select(Function(r) r.Frequency & ":" & r.Channel).ToArray)
        Finally
            EndLogging()
        End Try
    End Sub

End Class
