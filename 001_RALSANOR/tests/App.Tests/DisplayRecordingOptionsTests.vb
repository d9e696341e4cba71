Imports System.Drawing

''' <summary>
''' The options of the Display, Recording and Servers pages that the scopes, the database trees,
''' the recorder and the servers' stop read.
''' </summary>
<Collection("Main")>
Public Class DisplayRecordingOptionsTests

    Private Shared Function Find(Of T As Control)(Parent As Control, Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>Selects every tab page that holds the control, as the user opens them.</summary>
    Private Shared Sub ShowPagesOf(Control As Control)
        Dim Page As Control = Control
        Do While Page IsNot Nothing
            If TypeOf Page Is TabPage Then CType(Page.Parent, TabControl).SelectedTab = CType(Page, TabPage)
            Page = Page.Parent
        Loop
    End Sub

    ''' <summary>How many pixels of the control, as it paints itself, are of the given colour.</summary>
    Private Shared Function Pixels(Control As Control, Colour As Color) As Integer
        Using Picture As New Bitmap(Control.Width, Control.Height)
            Control.DrawToBitmap(Picture, New Rectangle(0, 0, Control.Width, Control.Height))
            Dim Count As Integer
            For x As Integer = 0 To Picture.Width - 1
                For y As Integer = 0 To Picture.Height - 1
                    If Picture.GetPixel(x, y).ToArgb = Colour.ToArgb Then Count += 1
                Next
            Next
            Return Count
        End Using
    End Function

    <Fact>
    Public Sub PlayedAudioIsDrawnInTheAudioScopesColour()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
        Main.WaveOutID = "None"
        Main.LeftSpeakerOut = 30
        Main.RightSpeakerOut = 30
        Main.ScopeMode = 1
        Main.AudioScopeColor = Color.Magenta
        Dim Block(1101) As Short
        DSP.ToneGenerator("Sine", Block, 1000, -6, 22050, False, 0, True)
        Dim Scope As AudioScope = Find(Of AudioScope)(Main.fMain, "AudioScope501")
        ' The Monitor & Test page of the Audio tab is shown, as the user opens it.
        ShowPagesOf(Scope)
        Application.DoEvents()
        Try
            ' The first block only starts the processor's clock; the next is handed to the scope.
            Main.fMain.PlaybackProcessing(PlaybackRecord.Playback, Block, 2, 22050, 0)
            Threading.Thread.Sleep(60)
            Main.fMain.PlaybackProcessing(PlaybackRecord.Playback, Block, 2, 22050, 0)
            Application.DoEvents()
            Assert.True(Pixels(Find(Of PictureBox)(Scope, "PictureBox1"), Color.Magenta) > 0)
        Finally
            Main.fMain.StopPlaybackProcessing(PlaybackRecord.Playback)
            Main.ScopeMode = 0
            Main.AudioScopeColor = Color.Lime
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub LinkedSpeakerSlidersShowTheLeftLevelOnBothSides()
        DatabaseDTests.StartMain("NONE")
        Dim Audio As Control = Find(Of Control)(Main.fMain, "AudioControl1")
        Dim LeftSlider As MyTrackBarAudioHortizontal = Find(Of MyTrackBarAudioHortizontal)(Audio, "TrackBar203")
        ' The Remote Scanner Over IP page of the Audio tab is shown, as the user opens it.
        ShowPagesOf(LeftSlider)
        Application.DoEvents()
        Try
            ' Both speakers reset to the centre and linked, then the right arrow on the left slider.
            Find(Of Button)(Audio, "Button203").PerformClick()
            Find(Of CheckBox)(Audio, "CheckBox201").Checked = True
            LeftSlider.Focus()
            Dim Key As Message = Message.Create(LeftSlider.Handle, &H100, New IntPtr(Keys.Right), IntPtr.Zero)
            LeftSlider.PreProcessMessage(Key)
            Application.DoEvents()
            Assert.Equal("1 dB", Find(Of Label)(Audio, "Label213").Text)
            Assert.Equal("1 dB", Find(Of Label)(Audio, "Label214").Text)
        Finally
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub BandScopeDrawsFrequenciesHeardWithTheSquelchOpenInTheSquelchColour()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
        Main.BandScopeForeColor = Color.Lime
        Main.BandScopeSquelchColor = Color.Magenta
        Dim Scope As DynamicBandScope = Main.DynamicBandScope1
        Dim Picture As PictureBox = Find(Of PictureBox)(Scope, "PictureBox1")
        Dim Sweep = Sub(Frequency As String, Open As Boolean)
                        Main.ScannerData1.Frequency = Frequency
                        Main.ScannerData1.Rssi1 = "900"
                        Main.ScannerData1.Activity = Open
                        Dim Waited As Stopwatch = Stopwatch.StartNew
                        Do While Waited.ElapsedMilliseconds < 500
                            Application.DoEvents()
                            Threading.Thread.Sleep(20)
                        Loop
                    End Sub
        Try
            CType(Scope.Parent.Parent, TabControl).SelectedTab = CType(Scope.Parent, TabPage)
            Find(Of Button)(Scope, "Button1").PerformClick()
            Sweep("154.4300", False)
            Assert.Equal(0, Pixels(Picture, Color.Magenta))
            Sweep("155.5650", True)
            Sweep("156.0000", False)
            Dim Heard As Integer = Pixels(Picture, Color.Magenta)
            Assert.True(Heard > 0)
            ' Two of the three bars are drawn in the fore colour.
            Assert.InRange(Pixels(Picture, Color.Lime), Heard + 1, Integer.MaxValue)
        Finally
            Main.BandScopeSquelchColor = Color.Red
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub DatabasesOpenToTheTreeLevelOfTheOptions()
        Dim FileName As String = DatabaseDTests.TempFile("f_000001.hpd")
        File.WriteAllLines(FileName, {
            String.Join(vbTab, {"F-List", "County", "", "Off", "On", "Off", "Off"}),
            String.Join(vbTab, {"Conventional", "", "", "County Fire", "Off", "", "Conventional", "Off", "Off", "0", "Off", "Off", "400", "Manual", "8"}),
            String.Join(vbTab, {"C-Group", "", "", "Dispatch", "Off", "00.000000N", "000.000000W", "0.0", "Circle", "Off", "Global"}),
            String.Join(vbTab, {"C-Freq", "", "", "Main", "Off", "154430000", "AUTO", "", "21", "Off", "2", "0", "Off", "Auto", "Off", "On", "Off", "Off"})})
        Main.DBOpenExpandLevel = 2
        Try
            ' Favorites: the list and its systems open, their departments closed.
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD536HP)
            Main.DynamicDatabaseSize_C = New Size(1000, 700)
            Main.DynamicDatabaseLocation_C = New Point(0, 0)
            Main.DynamicDatabase_C_Splitter = 300
            Using Editor As New DynamicDatabase_C
                Main.DynDB_C = Editor
                Editor.Show()
                Editor.OpenFavorites(FileName)
                Dim List As TreeNode = Find(Of TreeView)(Editor, "TreeView101").Nodes(0)
                Assert.True(List.IsExpanded)
                Assert.True(List.Nodes(0).IsExpanded)
                Assert.False(List.Nodes(0).Nodes(0).IsExpanded)
            End Using
            DatabaseDTests.EndMain()

            ' DMA: Level 1 opens the systems.
            Main.DBOpenExpandLevel = 1
            DatabaseDTests.StartMain("NONE", Main.RadioType.BCD996XT)
            Main.gsDBFile = DatabaseDTests.TempFile("DMA.xml")
            Dim Dma As DynamicDatabase_B = Main.DynDB_B
            Dma.CreateDBFile()
            Dim System As TreeNode = Dma.AddSystem("County", "Conventional", String.Empty, String.Empty)
            Dma.TreeView101.Nodes.Add(System)
            System.Nodes.Add(Dma.AddGroup("Fire", "C", String.Empty, String.Empty, String.Empty))
            Dma.SaveDBFile()
            Dma.CloseDBFile()
            Dma.OpenDBFile()
            Assert.True(Dma.TreeView101.Nodes(0).IsExpanded)
        Finally
            Main.DBOpenExpandLevel = 0
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub NewRecordingsBeginWithTheTone()
        Main.ProgramDataFilesPath = Path.GetDirectoryName(DatabaseDTests.TempFile("x")) & Path.DirectorySeparatorChar
        Main.fMain = New FrmMain
        Main.ProgramFinishedLoading = True
        Main.RecorderMode = 1
        Main.PreRecordTime = "Off"
        Main.MP3BitRateREC = 16
        Main.WriteToneBegingRecording = True
        Dim Wav As String = Main.ProgramDataFilesPath & "tone.wav", Mp3 As String = Main.ProgramDataFilesPath & "tone.mp3"
        Dim Silence(799) As Short
        Try
            Main.fMain.WaveInRec = New PlaybackProcesser("Mono", 8000)
            ' WAV: half a second of 1000 Hz ahead of the audio, and none when the file is taken up again.
            Dim Recording As New FileRecording("Mono", 8000, AudioQuality.WAV)
            For Start As Integer = 1 To 2
                Assert.True(Recording.StartRecord(Wav))
                Recording.AudioPCM(Silence)
                Recording.StopRecording(String.Empty, String.Empty, String.Empty)
            Next
            ' MP3: the program's tag, then the tone encoded ahead of the audio as the recorder's own.
            Main.RecTagMp3TIT2Tag = "Dispatch"
            Recording = New FileRecording("Mono", 8000, AudioQuality.MP3)
            Assert.True(Recording.StartRecord(Mp3))
            Recording.StopRecording(String.Empty, String.Empty, String.Empty)
        Finally
            Main.RecTagMp3TIT2Tag = String.Empty
            Main.WriteToneBegingRecording = False
            Main.fMain.WaveInRec.Dispose()
            Main.fMain.Dispose()
        End Try

        Using Reader As New NAudio.Wave.WaveFileReader(Wav)
            Assert.Equal((4000 + Silence.Length * 2) * 2, CInt(Reader.Length))
            Dim Bytes(CInt(Reader.Length) - 1) As Byte
            Reader.Read(Bytes, 0, Bytes.Length)
            Dim Samples = Enumerable.Range(0, Bytes.Length \ 2).Select(Function(i) BitConverter.ToInt16(Bytes, i * 2)).ToArray
            ' 1000 Hz at 8000 samples a second crosses zero upwards 500 times in half a second.
            Dim Crossings As Integer = Enumerable.Range(1, 3999).Count(Function(i) Samples(i - 1) < 0 AndAlso Samples(i) >= 0)
            Assert.InRange(Crossings, 495, 505)
            Assert.True(Samples.Skip(4000).All(Function(s) s = 0))
        End Using
        Dim Seconds As Double
        Using Audio As New FileStream(Mp3, FileMode.Open)
            Dim Frame As NAudio.Wave.Mp3Frame = NAudio.Wave.Mp3Frame.LoadFromStream(Audio)
            Do While Frame IsNot Nothing
                Seconds += Frame.SampleCount / Frame.SampleRate
                Frame = NAudio.Wave.Mp3Frame.LoadFromStream(Audio)
            Loop
        End Using
        Assert.InRange(Seconds, 0.45, 0.7)
        ' Only audio frames follow the program's tag (10 bytes and its syncsafe size): no encoder tag or Xing frame.
        Dim Mp3Bytes() As Byte = File.ReadAllBytes(Mp3)
        Dim Text As String = System.Text.Encoding.ASCII.GetString(Mp3Bytes)
        Assert.StartsWith("ID3" & ChrW(3), Text)
        Assert.Equal(1, Text.Split({"ID3"}, StringSplitOptions.None).Length - 1)
        Assert.DoesNotContain("Xing", Text)
        Dim TagEnd As Integer = 10 + Mp3Bytes(6) * 2097152 + Mp3Bytes(7) * 16384 + Mp3Bytes(8) * 128 + Mp3Bytes(9)
        Assert.Equal(&HFF, CInt(Mp3Bytes(TagEnd)))
    End Sub

    <Fact>
    Public Sub DeletedRecordingsGoToTheRecycleBinWhereOneIs()
        DatabaseDTests.StartMain("NONE")
        Dim FileName As String = DatabaseDTests.TempFile("a.wav")
        File.WriteAllText(FileName, "recorded")
        General.RecordList.Clear()
        General.RecordList.Add(New RecordingData("a.wav", "False", "", "", "", "", "", "", "", "", "", "", "", "", Path.GetDirectoryName(FileName) & Path.DirectorySeparatorChar, "", "", "", ""))
        Main.RecordingFilesDeleteRecycleBin = True
        Try
            Dim Grid As DataGridView = Find(Of DataGridView)(Main.fMain, "DataGridView9")
            Grid.RowCount = 1
            Grid.Rows(0).Selected = True
            Main.fMain.DeleteRecordFilesSelected(True)
            ' This machine has no recycle bin: the file is gone.
            Assert.False(File.Exists(FileName))
            Assert.Empty(General.RecordList)
        Finally
            Main.RecordingFilesDeleteRecycleBin = False
            DatabaseDTests.EndMain()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingWithClientsConnectedAsksFirstUnlessTheOptionsSayNot()
        DatabaseDTests.StartMain("NONE")
        Main.fMain.SOIP_S1 = New SOIP_Server(0, "secret", 0)
        Find(Of ListBox)(Main.fMain, "ListBox1").Items.Add("12:00:00,127.0.0.1,C,1")
        Try
            ' The question is not answered Yes: the window stays.
            AudioServerTests.AnsweringMessages(Sub() Main.fMain.Close())
            Assert.False(Main.fMain.IsDisposed)
            Assert.NotNull(Main.fMain.SOIP_S1)
            Main.DontShowClientsConnectedMessage = True
            Main.fMain.Close()
            Assert.True(Main.fMain.IsDisposed)
            Assert.Null(Main.fMain.SOIP_S1)
        Finally
            Main.DontShowClientsConnectedMessage = False
            If Main.fMain.IsDisposed Then Main.ProgramClosing = False Else DatabaseDTests.EndMain()
        End Try
    End Sub

End Class
