Option Compare Text

Imports System.IO

''' <summary>
''' Keeps the four log grids of the main window. The History grid (DataGridView6) gets a row for
''' each channel or talk group the scanner reports active, or a hit on the row it has already; the
''' fire tone-out grid (DataGridView17) one for each pair of tones the scanner data holds. A left click
''' on a column header sorts a grid's rows on that column. Each second the grids' timed options
''' run, and the rows are kept when the program closes, for Load Logging Data and Load Recordings
''' at the next start.
''' </summary>
Public Class LogGrids

    Private WithEvents _Timer As New Windows.Forms.Timer With {.Interval = 1000}
    Private _LastTick As Date = Now

    ''' <summary>
    ''' The history row being heard: the frequency or talk group it was heard on, when that began,
    ''' the row's duration and average RSSI before this hit, and this hit's RSSI readings.
    ''' </summary>
    Private _Key As String = String.Empty
    Private _Row As HistoryData
    Private _HeardStart As Date
    Private _Seconds As Integer
    Private _AvgRssi As Double
    Private _RssiSum As Double
    Private _RssiCount As Integer
    ''' <summary>The frequency and tones of the last tone-out reported, so that each counts once.</summary>
    Private _LastTones As String = String.Empty

    Public Sub New()
        For Each Grid As DataGridView In {fMain.DataGridView6, fMain.DataGridView9, fMain.DataGridView16, fMain.DataGridView17}
            AddHandler Grid.ColumnHeaderMouseClick, AddressOf Grid_ColumnHeaderMouseClick
            AddHandler Grid.MouseDown, AddressOf Grid_MouseDown
        Next
        If LoadHisStartUp Then
            LoadRows(HistoryList, "History")
            LoadRows(FTOList, "FTO")
        End If
        If LoadRecStartUp Then
            LoadRows(RecordList, "Recorder")
            LoadRows(UIDList, "UID")
            ' Nothing records or plays at the start.
            RecordChangeStyle({"Record", "Record Blank", "Playback"}, String.Empty)
            RecordUIDChangeStyle({"Record", "Record Blank", "Playback"}, String.Empty)
        End If
        _Timer.Start()
        AddHandler fMain.Disposed, Sub() _Timer.Dispose()
    End Sub

#Region "History and FTO logging"

    ''' <summary>
    ''' After each poll the channel or talk group the scanner reports active is logged: a new
    ''' transmission starts a hit, and while it is heard its row's duration, end time, RSSI and tags
    ''' follow the scanner. Disable Grid Logging logs nothing.
    ''' </summary>
    Public Sub Poll()
        Dim Key As String = If(DisableLoggingHistory, String.Empty, GetFreqTGID())
        If Key <> _Key Then
            EndHit()
            _Key = Key
            _HeardStart = Now
        End If
        If Key <> String.Empty Then
            If _Row Is Nothing Then StartHit() Else UpdateRow()
        End If
        PollFTO()
    End Sub

    ''' <summary>
    ''' Counts a hit on the row of the frequency heard (with Wait For Tones, of the same tone too)
    ''' or talk group heard, made when there is none. With Wait For Tones a conventional channel
    ''' waits for its tone, 5 seconds on the DMA scanners and 20 on the others (class 1), and is
    ''' then logged without one. A new row goes to the top, or with New Entries Auto Sort to its
    ''' place by the last sorted column, as a row with a new hit does then.
    ''' </summary>
    Private Sub StartHit()
        Dim Data As ScannerData = ScannerData1
        Dim Conventional As Boolean = Data.TalkGroup = String.Empty
        If HistoryWaitForTone AndAlso Conventional AndAlso ToneHeard(Data.Tone) = String.Empty AndAlso Now < _HeardStart.AddSeconds(If(ScannerClass = 1, 20, 5)) Then Exit Sub
        _Row = HistoryList.Find(Function(r) If(Conventional, r.TalkGroup = String.Empty AndAlso RemoveSlot(r.Frequency) = _Key AndAlso (Not HistoryWaitForTone OrElse r.Tone = ToneHeard(Data.Tone)), r.TalkGroup = _Key))
        Dim IsNew As Boolean = _Row Is Nothing
        If IsNew Then _Row = New HistoryData With {.StartDateTime = GetCurrentDateTime(2, _HeardStart), .Duration = "00:00:00"}
        _Row.Hits = CStr(Val(_Row.Hits) + 1)
        _Seconds = GetSecondsFromDuration(_Row.Duration)
        _AvgRssi = Val(_Row.AvgRssi)
        UpdateRow()
        If IsNew OrElse (HistoryAutoSort AndAlso HistoryList.SortName <> String.Empty) Then
            HistoryList.Remove(_Row)
            HistoryList.Insert(InsertIndex(HistoryList, _Row, HistoryAutoSort, New HistorySorter(HistoryList.SortName, HistoryList.PreviousSortName, HistoryList.SortOrder, HistoryList.PreviousSortOrder)), _Row)
            fMain.UpdateLogGridRows()
        End If
    End Sub

    ''' <summary>The row heard takes what the scanner reports now; its duration adds this hit to the hits before.</summary>
    Private Sub UpdateRow()
        Dim Data As ScannerData = ScannerData1
        Dim Rssi As String = If(RssiMeterBars, Data.Rssi2, Data.Rssi1)
        If IsNumeric(Rssi) Then
            _RssiSum += Val(Rssi)
            _RssiCount += 1
        End If
        With _Row
            Dim Hits As Double = Math.Max(1, Val(.Hits))
            If _RssiCount > 0 Then .AvgRssi = ((_AvgRssi * (Hits - 1) + _RssiSum / _RssiCount) / Hits).ToString("0.###", Globalization.CultureInfo.InvariantCulture)
            .Rssi = Rssi
            .Channel = Data.Channel
            .TalkGroup = Data.TalkGroup
            .Frequency = Data.Frequency & Data.DMRSlot
            If ToneHeard(Data.Tone) <> String.Empty Then .Tone = ToneHeard(Data.Tone)
            .Mod1 = Data.Modulation
            .Duration = FormatDuration(_HeardStart.AddSeconds(-_Seconds))
            .EndDateTime = GetCurrentDateTime(2)
            .SystemTextTag = GetTextTag()
            .GroupTextTag = Data.GroupName
            .ChannelTextTag = Data.ChannelName
            If GetUID(HistoryUIDColumn) <> String.Empty Then .UID = GetUID(HistoryUIDColumn)
            If Data.UID3 <> String.Empty Then .UIDNumber = Data.UID3
            .SystemType = Data.DisplayedSystemType
            .DigitalStatus = Data.DigitalStatus
            .ServiceType = Data.ServiceType
        End With
        fMain.DataGridView6.Invalidate()
    End Sub

    ''' <summary>The tone the scanner reports, empty where its code means none (0 None, 240 No Tone).</summary>
    Public Shared Function ToneHeard(Tone As String) As String
        Return If({"None", "No Tone"}.Contains(ImportValidationToneConversion_B(Tone)), String.Empty, Tone)
    End Function

    ''' <summary>
    ''' The transmission has ended: with Logging To "History Log.txt" the row goes to that file,
    ''' and a row shorter than Delete &lt; N Seconds leaves the grid.
    ''' </summary>
    Private Sub EndHit()
        If _Row Is Nothing Then Exit Sub
        If HistoryLogToFile Then WriteFile("History Log.txt", fMain.DataGridView6, {_Row}, True)
        If GetSecondsFromDuration(_Row.Duration) < Val(HistorySecondsDelete) Then HistoryList.Remove(_Row)
        _Row = Nothing
        _RssiSum = 0
        _RssiCount = 0
        fMain.UpdateLogGridRows()
        fMain.DataGridView6.Invalidate()
    End Sub

    ''' <summary>
    ''' Each tone-out the scanner data reports (ScannerData.FTOA and FTOB) adds a row to the FTO
    ''' grid, or a hit on the row of the same frequency and tones, unless its Disable Grid Logging
    ''' is on; a new row takes its place by the last sorted column with New Entries Auto Sort.
    ''' </summary>
    Private Sub PollFTO()
        Dim Data As ScannerData = ScannerData1
        Dim Tones As String = If(DisableLoggingFTO OrElse Data.FTOA = String.Empty, String.Empty, Data.Frequency & "|" & Data.FTOA & "|" & Data.FTOB)
        If Tones <> String.Empty AndAlso Tones <> _LastTones Then
            Dim Row As FTOData = FTOList.Find(Function(r) r.Frequency = Data.Frequency AndAlso r.ToneA = Data.FTOA AndAlso r.ToneB = Data.FTOB)
            If Row Is Nothing Then
                Row = New FTOData With {.Name = Data.ChannelName, .Frequency = Data.Frequency, .ToneA = Data.FTOA, .ToneB = Data.FTOB, .StartDateTime = GetCurrentDateTime(2)}
                FTOList.Insert(InsertIndex(FTOList, Row, FTOAutoSort, New FTOSorter(FTOList.SortName, FTOList.PreviousSortName, FTOList.SortOrder, FTOList.PreviousSortOrder)), Row)
            End If
            Row.Hits = CStr(Val(Row.Hits) + 1)
            Row.EndDateTime = GetCurrentDateTime(2)
            fMain.UpdateLogGridRows()
            fMain.DataGridView17.Invalidate()
        End If
        _LastTones = Tones
    End Sub

    ''' <summary>
    ''' Where a new row goes: at the top, or with auto sort on and a column sorted, after the rows
    ''' that sort before it or with it.
    ''' </summary>
    Private Shared Function InsertIndex(Of T)(List As SortedRowList(Of T), Row As T, AutoSort As Boolean, Sorter As IComparer(Of T)) As Integer
        If Not AutoSort OrElse List.SortName = String.Empty Then Return 0
        Dim i As Integer = List.FindIndex(Function(r) Sorter.Compare(Row, r) < 0)
        Return If(i < 0, List.Count, i)
    End Function

#End Region

    ''' <summary>
    ''' A right click on a row opens the grid menu only and keeps the selection for its items:
    ''' once this event has run, Mono selects the row clicked and opens the editor of the cell
    ''' clicked when it is the current one, where Windows does neither. The editor closes
    ''' unsaved, so that no later click writes its text into the row then standing at its place.
    ''' </summary>
    Private Sub Grid_MouseDown(sender As Object, e As MouseEventArgs)
        Dim Grid As DataGridView = CType(sender, DataGridView)
        Dim Selected As Integer() = Grid.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).ToArray
        If e.Button <> MouseButtons.Right OrElse Grid.HitTest(e.X, e.Y).RowIndex = -1 Then Exit Sub
        Grid.BeginInvoke(Sub()
                             Grid.CancelEdit()
                             If Selected.Length = 0 Then Exit Sub
                             Grid.ClearSelection()
                             For Each Row As Integer In Selected
                                 Grid.Rows(Row).Selected = True
                             Next
                         End Sub)
    End Sub

#Region "Sorting"

    Private Sub Grid_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        If e.Button <> MouseButtons.Left Then Exit Sub
        Dim Grid As DataGridView = CType(sender, DataGridView)
        Dim Name As String = Grid.Columns(e.ColumnIndex).Name
        Select Case Grid.Name
            Case "DataGridView6" : Sort(Grid, HistoryList, Name, Function(a, b, c, d) New HistorySorter(a, b, c, d))
            Case "DataGridView9" : Sort(Grid, RecordList, Name, Function(a, b, c, d) New RecorderSorter(a, b, c, d))
            Case "DataGridView16" : Sort(Grid, UIDList, Name, Function(a, b, c, d) New UIDSorter(a, b, c, d))
            Case "DataGridView17" : Sort(Grid, FTOList, Name, Function(a, b, c, d) New FTOSorter(a, b, c, d))
        End Select
    End Sub

    ''' <summary>
    ''' Sorts a grid's rows on the column clicked with the grid's sorter: a second click on the same
    ''' column turns the order round; another column becomes the sort, and the one sorted before
    ''' breaks its ties. The sort glyph shows the column and its order.
    ''' </summary>
    Private Shared Sub Sort(Of T)(Grid As DataGridView, List As SortedRowList(Of T), Name As String, NewSorter As Func(Of String, String, Integer, Integer, IComparer(Of T)))
        If List.SortName = Name Then
            List.SortOrder = 1 - List.SortOrder
        Else
            List.PreviousSortName = List.SortName
            List.PreviousSortOrder = List.SortOrder
            List.SortName = Name
            List.SortOrder = 0
        End If
        List.Sort(NewSorter(List.SortName, List.PreviousSortName, List.SortOrder, List.PreviousSortOrder))
        For Each Column As DataGridViewColumn In Grid.Columns
            Column.HeaderCell.SortGlyphDirection = If(Column.Name <> Name, SortOrder.None, If(List.SortOrder = 1, SortOrder.Descending, SortOrder.Ascending))
        Next
        Grid.Invalidate()
    End Sub

#End Region

#Region "Timed options"

    Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
        Tick(Now)
    End Sub

    ''' <summary>
    ''' The grids' timed options at Time: in a new hour the grids are copied to their files, in a new
    ''' day (at midnight) the hit counters are reset, in a new minute old rows are deleted.
    ''' </summary>
    Public Sub Tick(Time As Date)
        If Time.Ticks \ TimeSpan.TicksPerHour <> _LastTick.Ticks \ TimeSpan.TicksPerHour Then CopyGrids()
        If Time.Date <> _LastTick.Date Then ResetHits()
        If Time.Ticks \ TimeSpan.TicksPerMinute <> _LastTick.Ticks \ TimeSpan.TicksPerMinute Then AutoDelete(Time)
        _LastTick = Time
    End Sub

    ''' <summary>Copy ... Grid To "... Grid Log.txt" File Each Hour: each grid whose option is on is written whole to its file.</summary>
    Private Sub CopyGrids()
        If HistoryGridLogToFile Then WriteFile("History Grid Log.txt", fMain.DataGridView6, HistoryList.ToArray, False)
        If RecorderGridLogToFile Then WriteFile("Recorder Grid Log.txt", fMain.DataGridView9, RecordList.ToArray, False)
        If UIDGridLogToFile Then WriteFile("UID Grid Log.txt", fMain.DataGridView16, UIDList.ToArray, False)
        If FTOGridLogToFile Then WriteFile("FTO Grid Log.txt", fMain.DataGridView17, FTOList.ToArray, False)
    End Sub

    ''' <summary>Reset Hit Counter At Midnight: the hits of the History, UID and FTO rows start again from 0.</summary>
    Private Sub ResetHits()
        If ResetHitCounterHistory Then HistoryList.ForEach(Sub(r) r.Hits = "0")
        If ResetHitCounterUID Then
            UIDList.ForEach(Sub(r) r.Hits = "0")
            If fMain.RecorderUID1 IsNot Nothing Then fMain.RecorderUID1.UIDHitsList.Clear()
        End If
        If ResetHitCounterFTO Then FTOList.ForEach(Sub(r) r.Hits = "0")
        For Each Grid As DataGridView In {fMain.DataGridView6, fMain.DataGridView16, fMain.DataGridView17}
            Grid.Invalidate()
        Next
    End Sub

    ''' <summary>
    ''' Grid Auto Delete of the History and FTO grids ("1 Hour" to "30 Days") and Recordings Auto
    ''' Delete of the recorder and UID grids (days:hours, "0:0" off): the rows that ended longer ago
    ''' leave the grid, the recordings with their files. Rows that record or play stay.
    ''' </summary>
    Public Sub AutoDelete(Time As Date)
        Dim Parts() As String = RecordGridLoop.Split(":"c)
        Dim RecordSpan As TimeSpan = TimeSpan.FromDays(Val(Parts(0))) + TimeSpan.FromHours(If(Parts.Length > 1, Val(Parts(1)), 0))
        Dim Idle = Function(Style As String, EndDateTime As String) If(Style Like "Record*" OrElse Style = "Playback", String.Empty, EndDateTime)
        DeleteOld(HistoryList, GridSpan(HistoryGridLoop), Time, Function(r) r.EndDateTime, Nothing)
        DeleteOld(FTOList, GridSpan(FTOGridLoop), Time, Function(r) r.EndDateTime, Nothing)
        DeleteOld(RecordList, RecordSpan, Time, Function(r) Idle(r.Style, r.EndDateTime), Function(r) r.Path & r.Filename)
        DeleteOld(UIDList, RecordSpan, Time, Function(r) Idle(r.Style, r.EndDateTime), Function(r) r.Path & r.Filename)
        fMain.UpdateLogGridRows()
        For Each Grid As DataGridView In {fMain.DataGridView6, fMain.DataGridView9, fMain.DataGridView16, fMain.DataGridView17}
            Grid.Invalidate()
        Next
    End Sub

    ''' <summary>The span of a Grid Auto Delete choice such as "2 Hours" or "3 Days"; "Off" is none.</summary>
    Private Shared Function GridSpan(Choice As String) As TimeSpan
        Return If(Choice.Contains("Hour"), TimeSpan.FromHours(Val(Choice)), TimeSpan.FromDays(Val(Choice)))
    End Function

    Private Shared Sub DeleteOld(Of T)(List As List(Of T), Span As TimeSpan, Time As Date, EndOf As Func(Of T, String), FileOf As Func(Of T, String))
        If Span <= TimeSpan.Zero Then Exit Sub
        For Each Row As T In List.Where(Function(r) MyIsDate(EndOf(r)) AndAlso ConvertMonthDayOrder(EndOf(r)) < Time - Span).ToList
            If FileOf IsNot Nothing Then DeleteRecordingFile(FileOf(Row))
            List.Remove(Row)
        Next
    End Sub

#End Region

#Region "Files"

    ''' <summary>
    ''' The shown columns of a grid in the order shown, as the text files take them: the header and
    ''' the rows, the fields separated by the Delimiter chosen (Tab, Comma or Custom) and, unless
    ''' Don't Pad With Trailing Spaces is on, padded to the width of the column's longest value in
    ''' the grid.
    ''' </summary>
    Public Shared Function GridLines(Grid As DataGridView, Rows As IEnumerable, Header As Boolean) As List(Of String)
        Dim Columns As List(Of DataGridViewColumn) = Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
        Dim Value = Function(Row As Object, c As DataGridViewColumn) CStr(If(CType(c.Tag, Reflection.PropertyInfo).GetValue(Row), String.Empty))
        Dim All As List(Of Object) = fMain.LogList(Grid).Cast(Of Object).Concat(Rows.Cast(Of Object)).ToList
        Dim Widths As List(Of Integer) = Columns.Select(Function(c) All.Select(Function(r) Value(r, c).Length).Concat({c.HeaderText.Length}).Max).ToList
        Dim Delimiter As String = If(ToFileDelimiter = 1, ",", If(ToFileDelimiter = 2, ToFileCustomDelimiter, vbTab))
        Dim Line = Function(Fields As IEnumerable(Of String)) String.Join(Delimiter, Fields.Select(Function(f, i) If(ToFileDontPadTrailingSpaces OrElse i = Columns.Count - 1, f, f.PadRight(Widths(i)))))
        Dim Lines As New List(Of String)
        If Header Then Lines.Add(Line(Columns.Select(Function(c) c.HeaderText)))
        For Each Row As Object In Rows
            Lines.Add(Line(Columns.Select(Function(c) Value(Row, c))))
        Next
        Return Lines
    End Function

    ''' <summary>
    ''' Writes rows of a grid to a file in the HistoryFolder, or adds them to it; a new file starts
    ''' with the header.
    ''' </summary>
    Private Shared Sub WriteFile(Name As String, Grid As DataGridView, Rows As IEnumerable, Append As Boolean)
        Try
            Directory.CreateDirectory(HistoryFolder)
            Dim FileName As String = Path.Combine(HistoryFolder, Name)
            Dim Lines As List(Of String) = GridLines(Grid, Rows, Not (Append AndAlso File.Exists(FileName)))
            If Append Then File.AppendAllLines(FileName, Lines) Else File.WriteAllLines(FileName, Lines)
        Catch ex As Exception
            ' A folder that cannot be written loses these lines.
        End Try
    End Sub

    ''' <summary>The file in ProgramDataFilesPath that keeps a grid's rows between runs, e.g. "History Grid.xml".</summary>
    Private Shared Function RowsFile(Name As String) As String
        Return ProgramDataFilesPath & Name & " Grid.xml"
    End Function

    ''' <summary>Keeps the rows of the four grids, each row an element with one child per field.</summary>
    Public Sub SaveGrids()
        SaveRows(HistoryList, "History")
        SaveRows(FTOList, "FTO")
        SaveRows(RecordList, "Recorder")
        SaveRows(UIDList, "UID")
    End Sub

    Private Shared Sub SaveRows(Of T)(List As List(Of T), Name As String)
        Try
            Dim Rows As New XElement("Rows", List.ToArray.Select(Function(r) New XElement("Row", GetType(T).GetProperties.Select(Function(p) New XElement(p.Name, If(p.GetValue(r), String.Empty))))))
            Rows.Save(RowsFile(Name))
        Catch ex As Exception
            ' A folder that cannot be written keeps the rows of the run before.
        End Try
    End Sub

    Private Shared Sub LoadRows(Of T)(List As List(Of T), Name As String)
        If Not File.Exists(RowsFile(Name)) Then Exit Sub
        Try
            For Each Element As XElement In XDocument.Load(RowsFile(Name)).Root.Elements
                ' The recorders' row types have no empty constructor; each field is set here.
                Dim Row As T = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(T)), T)
                For Each p As Reflection.PropertyInfo In GetType(T).GetProperties
                    p.SetValue(Row, If(CStr(Element.Element(p.Name)), String.Empty))
                Next
                List.Add(Row)
            Next
        Catch ex As Exception
            ' A file that does not read leaves the grid as it is.
        End Try
    End Sub

#End Region

End Class
