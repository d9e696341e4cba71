' Tracks radio unit-ID activity in the shared UIDList, which backs a grid, can record audio for
' each session to a file, and plays selected recordings back through MCI. StartRecordLogging first
' closes any open session through StopRecordLogging. It then reuses an earlier row for the same
' UID, or inserts a new row at a sorted position, and starts a one-second timer that keeps that
' row's duration and end time current while the radio responds. StopRecordLogging names and moves
' the finished file and drops recordings that are too short. Playback walks the selected rows,
' opening each file under the MCI alias "play1" and polling its position on a 50 ms timer. A
' FileSystemWatcher marks rows whose files are deleted.
Option Compare Text

Imports System.IO

Imports System.Runtime.InteropServices


Imports System.Threading

''' <summary>
''' Option Compare Text makes every = and &lt;&gt; between strings in this file ignore case. That
''' covers UID matches, style names and the MCI mode replies such as "playing". String.Compare,
''' EndsWith and LastIndexOf are not affected.
''' </summary>
Public Class RecorderUID
    Implements IDisposable
    ''' <summary>
    ''' Last mode string read by MCIMode for "play1": "playing", "paused", "stopped", or
    ''' empty/Nothing when no file is open. TimerPlayEvent, Selector and TrackBarUp branch on it.
    ''' </summary>
    Private _Playmode As String
    ''' <summary>
    ''' Shared 128-character reply buffer for MCI status queries; its length matches the 128 passed
    ''' as the buffer size in every status call. TimerPlayEvent refills it with spaces before
    ''' polling, so Val never reads an older reply.
    ''' </summary>
    Private _RS As String = Space(128)

    ''' <summary>
    ''' Return code of the last MCI command; any nonzero value is treated as failure.
    ''' </summary>
    Private _RetVal As Integer
    ''' <summary>
    ''' Length of the opened file as reported by "status play1 length". It sets the trackbar maximum
    ''' and is the end point TimerPlayEvent tests the position against.
    ''' </summary>
    Private _Length As Integer
    ''' <summary>
    ''' Set when the current file ends, fails to open or play, or Next is chosen; PlayRecording's
    ''' wait loop moves to the next file once it is True.
    ''' </summary>
    Private _FinishPlay As Boolean
    ''' <summary>
    ''' Set by StopPlay(True); PlayRecording checks it before, between and during files to abandon
    ''' the whole selection.
    ''' </summary>
    Private _CancelallPlays As Boolean

    ''' <summary>Hits of each unit ID this session: "UID,system,count" entries.</summary>
    Friend UIDHitsList As New List(Of String)
    ''' <summary>
    ''' Elapsed drives TimerRecordEvent, which recomputes the recording row's duration on each tick.
    ''' </summary>
    Private _TimerRecord As New System.Timers.Timer
    ''' <summary>
    ''' Tick drives TimerPlayEvent, which moves the trackbar and detects the end of a file.
    ''' </summary>
    Private _TimerPlay As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Reference instant from which FormatDuration derives the recording row's duration. It is
    ''' moved back for pre-record time or an existing duration, and moved forward by paused VOX
    ''' time.
    ''' </summary>
    Private _RecordStartTimeDuration As DateTime

    Private fwatcherRecordings As FileSystemWatcher

    ''' <summary>
    ''' Start of the current VOX pause, or Nothing when not paused. Example: reference 10:00:00,
    ''' pause from 10:00:05 to 10:00:08; on resume the reference moves to 10:00:03, so at 10:00:10
    ''' the duration reads 7 s, not 10 s.
    ''' </summary>
    Private _tempTime As DateTime
    ''' <summary>
    ''' Raised to update the GUI
    ''' </summary>
    Public Event UpdateGUI(Code As Integer, Data As Object)

    ''' <summary>
    ''' Initilizes new object
    ''' </summary>
    Public Sub New()
        ' The record timer is a System.Timers.Timer whose Elapsed is raised on the UI thread through
        ' SynchronizingObject, set when recording starts.
        ' The play timer is a Forms timer, so Tick runs on the UI thread.
        AddHandler _TimerRecord.Elapsed, AddressOf TimerRecordEvent
        AddHandler _TimerPlay.Tick, AddressOf TimerPlayEvent
        ' 1000 ms gives one duration update per second.
        _TimerRecord.Interval = 1000
        ' 50 ms between playback position polls.
        _TimerPlay.Interval = 50
    End Sub

    ''' <summary>
    ''' Checks folder location, changes if necessary, watches folder for deleted files
    ''' </summary>
    Public Sub CheckOrChangeFolderLocation()
        ' The old watcher is unhooked and disposed before a new one is built, so a folder change
        ' never leaves two watchers raising Deleted for the same list.
        If fwatcherRecordings IsNot Nothing Then
            RemoveHandler fwatcherRecordings.Deleted, AddressOf RecordingsFileChanged
            fwatcherRecordings.Dispose()
        End If

        ' Trailing separators are normalised because later code joins folder and file names by
        ' plain concatenation. For example, "C:\Rec\\" loses one character and "C:\Rec" gains one,
        ' and both become "C:\Rec\".
        RecordingUIDFolder = RecordingUIDFolder.Trim
        If RecordingUIDFolder.EndsWith("\\") Then RecordingUIDFolder = RecordingUIDFolder.Substring(0, RecordingUIDFolder.Length - 1)
        If Not RecordingUIDFolder.EndsWith("\") Then RecordingUIDFolder = RecordingUIDFolder & "\"

        ' When General.IsNetworkDrive reports the folder as a network drive, the folder is
        ' replaced by what General.GetUNCPath returns.
        If General.IsNetworkDrive(RecordingUIDFolder) Then RecordingUIDFolder = General.GetUNCPath(RecordingUIDFolder)
        ' If creating the folder fails, the recorder checkbox is unticked, a message is shown and
        ' the method returns without a watcher, so deletions go unnoticed until the recorder is
        ' restarted.
        If Not Directory.Exists(RecordingUIDFolder) Then
            Try
                Directory.CreateDirectory(RecordingUIDFolder)
            Catch ex3 As PathTooLongException
                fMain.RecorderUIDCheckBox101.Checked = False
                Common_PS_RF.Message(fMain, "UID Recorder Unable To Start" & vbCr & vbCr & "The specified path is too long. The directory name must be less than 248 characters." & vbCr & RecordingUIDFolder & vbCr & vbCr & "Correct then restart the UID Recorder", False)
                Exit Sub
            Catch ex As Exception
                fMain.RecorderUIDCheckBox101.Checked = False
                Common_PS_RF.Message(fMain, "UID Recorder Unable To Start" & vbCr & vbCr & ex.Message & vbCr & RecordingUIDFolder & vbCr & vbCr & "Correct then restart the UID Recorder", False)
                Exit Sub
            End Try
        End If

        Try
            ' SynchronizingObject = fMain raises Deleted on the UI thread, so
            ' RecordingsFileChanged can change grid-bound rows directly. IncludeSubdirectories is
            ' needed because recordings are placed in subfolders built from RecordingUIDOrganize.
            ' Any failure here is swallowed and leaves no watcher.
            fwatcherRecordings = New FileSystemWatcher With {.Path = RecordingUIDFolder}
            fwatcherRecordings.SynchronizingObject = fMain
            AddHandler fwatcherRecordings.Deleted, AddressOf RecordingsFileChanged
            fwatcherRecordings.EnableRaisingEvents = True
            fwatcherRecordings.IncludeSubdirectories = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts record logging
    ''' </summary>
    Public Sub StartRecordLogging(from As Integer, StartTime As DateTime, UID As String)
        ' Calls made while the program is still loading are ignored.
        If Not ProgramFinishedLoading Then Exit Sub

        ' Any running session is closed first, so its row and file are finalised before
        ' FileRecordUID1 starts a new file.
        StopRecordLogging(5)

        Dim UIDIndex As Integer = -1
        Dim Path As String = String.Empty
        Dim Filename As String = String.Empty
        ' This one string serves as both the start and the end time of a new row. It is taken
        ' before any pre-record shift, so the shown start time is the real start time.
        Dim StartDateTime As String = Common_PS_RF.GetCurrentDateTime(2, StartTime)
        ' Runs on every start, so the hit count rises even when an existing row is continued.
        Dim Hits As String = GetUIDHits(UID)

        ' A grid cell still in edit mode is committed before rows are restyled, inserted or moved.
        If fMain.DataGridView16.CurrentCell IsNot Nothing Then
            If fMain.DataGridView16.CurrentCell.IsInEditMode Then fMain.DataGridView16.EndEdit()
        End If

        '-----change last item to Last Activity Style-------------------------------------------------------------------------------
        General.RecordUIDChangeStyle({"Last Activity"}, String.Empty)

        ' The audio branch runs only when a recorder object exists, logging-only is off, and the
        ' mode is 1 or 2. Any other mode logs the UID without a file.
        If FileRecordUID1 IsNot Nothing AndAlso Not RecorderUIDLoggingOnly AndAlso (RecorderUIDMode = 1 OrElse RecorderUIDMode = 2) Then  '-----Radio Audio Recording----------------------------------------------------------------
            RecordingUIDFolder = RecordingUIDFolder.Trim
            ' The subfolder comes from the organize formatters applied to StartTime, and is then
            ' cleaned. FilterFolderLegalCharactersOnly always returns a path ending in a
            ' backslash, so Path & Filename forms a full file path.
            Path = RecordingUIDFolder & General.GetFormatters(RecordingUIDOrganize, StartTime)
            Path = FilterFolderLegalCharactersOnly(Path).Trim

            ' A folder that did not exist yet cannot hold an earlier file, so only an existing
            ' folder is searched for a row to continue. Ticking CheckBox5 turns that search off
            ' and forces a new session.
            If Not Directory.Exists(Path) Then
                Try
                    Directory.CreateDirectory(Path)
                Catch ex As Exception
                    fMain.RecorderUIDCheckBox101.Checked = False
                    Common_PS_RF.Message(fMain, "UID Recorder Stopped" & vbCr & vbCr & ex.Message & vbCr & Path & vbCr & vbCr & "Correct then restart the UID Recorder", False)
                    Exit Sub
                End Try
            Else
                If Not fMain.CheckBox5.Checked Then UIDIndex = FindUIDRow(UID, Path)
            End If
            ' New session: the name comes from the custom format, and " #n" is added if a file
            ' with that name already exists.
            If UIDIndex = -1 Then  '-----start new record Session------------------------------------------------------------------
                Filename = GetFileName(StartDateTime, StartTime).Trim
                Filename = RenameDuplicateFilename(Path, Filename)
                FileRecordUID1.StartRecord(Path & Filename)
            Else
                ' Continuation: the row's own file is reopened. If StartRecord on it fails, a
                ' fresh unique file is started and UIDIndex returns to -1, so a new row is added
                ' instead. The result of that second StartRecord is ignored.
                Filename = UIDList(UIDIndex).Filename
                If Not FileRecordUID1.StartRecord(Path & Filename) Then
                    Filename = GetFileName(StartDateTime, StartTime).Trim
                    Filename = RenameDuplicateFilename(Path, Filename)

                    If Not FileRecordUID1.StartRecord(Path & Filename) Then
                    End If
                    UIDIndex = -1
                End If
            End If

            ' Pre-record moves StartTime back so the duration includes the buffered lead-in. For
            ' example, "2 Seconds" with a start of 12:00:10 counts from 12:00:08. An unknown label
            ' leaves seconds at 0, which means no shift.
            If PreRecordTime <> "Off" Then
                Dim seconds As Double
                Select Case PreRecordTime
                    Case ".5 Second" : seconds = 0.5
                    Case "1 Second" : seconds = 1.0
                    Case "2 Seconds" : seconds = 2.0
                    Case "5 Seconds" : seconds = 5.0
                    Case Else 'None
                End Select
                StartTime = StartTime.AddSeconds(seconds * -1) '--- Users choice
            End If

        Else
            ' In logging-only mode, the latest row for this UID with a blank path is continued,
            ' unless CheckBox5 is ticked.
            If RecorderUIDLoggingOnly Then
                If Not fMain.CheckBox5.Checked Then UIDIndex = FindUIDRow(UID)
            End If
        End If

        ' UIDAutoInserSort returns the sorted insert position, or 0 (the top) when sorting is off.
        ' The new row starts with style "Record", which is how StopRecordLogging and
        ' TimerRecordEvent find it later.
        If UIDIndex = -1 Then '----Start New Session
            Dim TextTag As String = General.GetTextTag()
            UIDIndex = UIDAutoInserSort(ScannerData1.UID1, ScannerData1.UID2, ScannerData1.UID3, ScannerData1.TalkGroup, Hits, Common_PS_RF.FormatDuration(StartTime), ScannerData1.SystemName, StartDateTime, StartDateTime, TextTag, ScannerData1.GroupName, ScannerData1.ChannelName, ScannerData1.Frequency, Filename, "False")

            UIDList.Insert(UIDIndex, New UIDData(ScannerData1.UID1, ScannerData1.UID2, ScannerData1.UID3, ScannerData1.TalkGroup, Hits, Common_PS_RF.FormatDuration(StartTime),
                                                   ScannerData1.SystemName, StartDateTime, StartDateTime, "Record", TextTag, ScannerData1.GroupName, ScannerData1.ChannelName, ScannerData1.Frequency,
                                                   Path, Filename, "False"))

            ' Label108 shows the number of rows.
            fMain.Label108.Text = UIDList.Count
            _RecordStartTimeDuration = StartTime

        Else
            ' The continued row goes back to "Record" style. Its duration keeps counting from its
            ' stored total plus one second. For example, 30 s stored and a start of 12:00:00 gives
            ' a reference of 11:59:29, so the first tick shows about 31 s. An unreadable duration
            ' restarts the count from now.
            UIDList(UIDIndex).Style = "Record"
            UIDList(UIDIndex).Hits = Hits
            If General.ValidateDuration(UIDList(UIDIndex).Duration) Then
                _RecordStartTimeDuration = StartTime.AddSeconds(General.GetSecondsFromDuration(UIDList(UIDIndex).Duration) * -1 - 1)
            Else
                _RecordStartTimeDuration = Now()
            End If
        End If

        '-----Scroll to new row
        If UIDIndex > -1 Then
            ' ComboBox15 decides where the active row sits: moved to the top (0), left in place
            ' (1), or moved to the end (2). The grid is then scrolled to it.
            Select Case fMain.ComboBox15.SelectedIndex  '   1st, in place or last
                Case 0 '------------------------1st
                    Dim tmp As UIDData = UIDList.Item(UIDIndex)
                    UIDList.RemoveAt(UIDIndex)
                    UIDList.Insert(0, tmp)
                    General.ScrollGrid(fMain.DataGridView16, 0)
                Case 1 '----in place
                    General.ScrollGrid(fMain.DataGridView16, UIDIndex)
                Case 2 '--------------------last
                    Dim tmp As UIDData = UIDList.Item(UIDIndex)
                    UIDList.RemoveAt(UIDIndex)
                    UIDList.Insert(UIDList.Count, tmp)
                    General.ScrollGrid(fMain.DataGridView16, UIDList.Count)
            End Select
        End If

        '-----TimerRecord---------------------------
        _tempTime = Nothing
        ' _tempTime is cleared so no pause is carried over. One tick runs at once, so the row
        ' shows its style and duration before the first one-second Elapsed.
        TimerRecordEvent(Nothing, Nothing)
        ' Elapsed of a System.Timers.Timer otherwise runs on a pool thread. Setting
        ' SynchronizingObject to the form marshals it to the UI thread, which owns the grid-bound
        ' list.
        _TimerRecord.SynchronizingObject = fMain
        _TimerRecord.Start()
    End Sub

    ''' <summary>
    ''' Stops record logging
    ''' </summary>
    Public Sub StopRecordLogging(from As Integer)
        ' On Error Resume Next skips every failing statement, so later steps such as the rename,
        ' the move and the short-file deletion still run if an earlier one fails.
        On Error Resume Next
        Dim FullPathTemp As String = String.Empty

        '-----1) TimerRecord--------------------Stop------------------------------------------------------------
        _TimerRecord.Stop()

        '-----3) FileRecordUID1--------------------Stop------------------------------------------------------------
        If FileRecordUID1 IsNot Nothing Then
            ' The returned path is used as the file that was just written; an empty string means
            ' there is no file to rename or move.
            FullPathTemp = FileRecordUID1.StopRecording("", "", "")
        End If

        '-----4) Record Rows--------------------Write to Data Rows------------------------------------------------------------
        Dim RowIndex As Integer = General.RecordUIDFindStyle({"Record", "Record Blank"})

        ' With no "Record" or "Record Blank" row, there is nothing to finalise. This is the usual
        ' case when StartRecordLogging calls this method before any session exists.
        If RowIndex < 0 Then Exit Sub
        ' Recording styles become "Last Activity", so the row no longer counts as active but can
        ' still be found by the next start.
        General.RecordUIDChangeStyle({"Record", "Record Blank"}, "Last Activity")

        UIDList(RowIndex).EndDateTime = Common_PS_RF.GetCurrentDateTime(2)

        '-----5) Record File--------------------Manage Files------------------------------------------------------------
        If FullPathTemp <> String.Empty Then
            Dim Filename As String = UIDList(RowIndex).Filename
            ' With append-to-time on, any earlier " TO ..." tail is cut back to the bare
            ' extension, and the current time is inserted before the extension with colons turned
            ' to dashes. For example, "Unit 12 TO 14-05-09.wav" becomes "Unit 12 TO 14-20-31.wav".
            ' A continued file therefore always shows its latest end time.
            If RecordingAppendToTime Then
                Dim TagPosition As Integer = Filename.LastIndexOf(" TO ")
                If TagPosition > -1 Then
                    If AudioFormatREC = 1 Then
                        Filename = Filename.Remove(TagPosition) & ".wav"
                    ElseIf AudioFormatREC = 2 Then
                        Filename = Filename.Remove(TagPosition) & ".mp3"
                    End If
                End If

                Dim TimeIndex As Integer
                If AudioFormatREC = 1 Then
                    TimeIndex = Filename.ToUpper.LastIndexOf(".WAV")
                ElseIf AudioFormatREC = 2 Then
                    TimeIndex = Filename.ToUpper.LastIndexOf(".MP3")
                End If
                If TimeIndex > -1 Then
                    Filename = Filename.Insert(TimeIndex, " TO " & Common_PS_RF.GetCurrentTime(Now()).Replace(":", "-"))
                End If
                UIDList(RowIndex).Filename = Filename
            End If

            ' When the final name differs from the file the recorder wrote, any file already at
            ' the target is deleted before the move, because File.Move fails if the destination
            ' exists.
            If FullPathTemp <> String.Concat(UIDList(RowIndex).Path, Filename) Then
                File.Delete(UIDList(RowIndex).Path & Filename)
                File.Move(FullPathTemp, UIDList(RowIndex).Path & Filename)
            End If

            ' A row whose file cannot be found afterwards is styled "FileMissing", which keeps it
            ' out of playback and continuation.
            If Not File.Exists(UIDList(RowIndex).Path & UIDList(RowIndex).Filename) Then UIDList(RowIndex).Style = "FileMissing"
        End If

        ' Delete < N Seconds From Grid And File: a shorter recording leaves the grid with its file.
        If General.GetSecondsFromDuration(UIDList(RowIndex).Duration) < Val(RecordSecondsDelete) Then
            ' For example, RecordSecondsDelete "5" and a duration of 3 s delete the file and
            ' remove the row. Val of a non-numeric setting is 0, so no recording is removed.
            General.DeleteRecordingFile(UIDList(RowIndex).Path & UIDList(RowIndex).Filename)
            UIDList.RemoveAt(RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' On each tick, the recording row is found by style. If the radio stops responding, the row
    ''' loses its recording style and UpdateGUI(4, "7") is raised. Otherwise the row either keeps
    ''' counting or enters a VOX pause. Errors are swallowed so a tick never throws.
    ''' </summary>
    Private Sub TimerRecordEvent(source As Object, e As System.Timers.ElapsedEventArgs)
        Try
            Dim RowIndex As Integer = General.RecordUIDFindStyle({"Record", "Record Blank"})
            If RowIndex > -1 Then
                If Not RadioResponding Then
                    If UIDList(RowIndex).Style = "Record" OrElse UIDList(RowIndex).Style = "Record Blank" Then UIDList(RowIndex).Style = String.Empty
                    RaiseEvent UpdateGUI(4, "7")
                Else

                    ' Counting happens in logging-only mode, in mode 1, or in mode 2 while VOX is
                    ' latched. Mode 2 with VOX released switches to the pause branch below.
                    If RecorderUIDLoggingOnly OrElse (RecorderUIDMode = 1 OrElse (Not RecorderUIDLoggingOnly AndAlso RecorderUIDMode = 2 AndAlso UIDVOX_IsVOXLatched)) Then     '-----Record Session------------------------------------------------------------------
                        UIDList(RowIndex).Style = "Record"
                        ' At the first counting tick after a pause, the reference moves forward by
                        ' the pause length, so silent time is left out of the duration.
                        If _tempTime <> Nothing Then _RecordStartTimeDuration = _RecordStartTimeDuration.AddSeconds(Now.Subtract(_tempTime).TotalSeconds)
                        UIDList(RowIndex).Duration = Common_PS_RF.FormatDuration(_RecordStartTimeDuration)
                        UIDList(RowIndex).EndDateTime = Common_PS_RF.GetCurrentDateTime(2)
                        ' CheckMaxTime may restyle the row to "MaxTime" once the configured limit
                        ' is reached.
                        CheckMaxTime(RowIndex)
                        _tempTime = Nothing

                    ElseIf Not RecorderUIDLoggingOnly AndAlso RecorderUIDMode = 2 AndAlso Not UIDVOX_IsVOXLatched Then '-----Record Session Pause------------------------------------------------------------------
                        ' "Record Blank" marks a paused VOX session. _tempTime is set only on the
                        ' first paused tick, so the pause is measured from its real start.
                        UIDList(RowIndex).Style = "Record Blank"

                        If _tempTime = Nothing Then _tempTime = Now()
                    End If

                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Finds row index in .UIDList base on current info
    ''' </summary>
    Private Function FindUIDRow(UID As String, Optional Path As String = "") As Integer
        ' Candidates are collected as (EndDateTime ticks, list index) pairs. After sorting with
        ' ListKeyValuePair1, the index in the last position is returned, or -1 when there are no
        ' candidates.
        If UIDList.Count = 0 Then Return -1
        Dim RowIndex As Integer = -1

        Dim Ticks As New List(Of KeyValuePair(Of Long, Integer))
        Dim MatchingUID As String
        Try
            For i As Integer = 0 To UIDList.Count - 1
                MatchingUID = String.Empty
                ' The field compared with UID depends on ScannerClass: UIDBefore for 2, UIDNumber
                ' for 3 or 4. Any other class leaves MatchingUID empty.
                Select Case ScannerClass
                    Case 2 : MatchingUID = UIDList(i).UIDBefore
                    Case 3, 4 : MatchingUID = UIDList(i).UIDNumber
                End Select

                ' A row must also belong to the current system, so equal unit IDs on different
                ' systems stay separate.
                If MatchingUID = UID AndAlso UIDList(i).System = ScannerData1.SystemName Then

                    ' Without a path (logging-only), only rows that also have no path qualify, and
                    ' only when their end time parses as a date.
                    If Path.Trim = String.Empty AndAlso UIDList(i).Path.Trim = String.Empty Then
                        Dim EndDateTime As String = UIDList(i).EndDateTime
                        If General.MyIsDate(EndDateTime) Then Ticks.Add(New KeyValuePair(Of Long, Integer)(General.ConvertMonthDayOrder(EndDateTime).Ticks, i))
                    ElseIf UIDList(i).Style = String.Empty AndAlso Path = UIDList(i).Path AndAlso General.MyIsDate(UIDList(i).EndDateTime) AndAlso
                            ((AudioFormatREC = 1 AndAlso UIDList(i).Filename.ToUpper.EndsWith(".WAV")) OrElse (AudioFormatREC = 2 AndAlso UIDList(i).Filename.ToUpper.EndsWith(".MP3"))) Then
                        ' With a path, a row qualifies only if it has no style (not recording,
                        ' missing, maxed or playing), is in the same folder, and has a file
                        ' extension matching the current audio format. A session is therefore only
                        ' appended to an idle file of the same type.
                        Dim EndDateTime As String = UIDList(i).EndDateTime
                        If General.MyIsDate(EndDateTime) Then Ticks.Add(New KeyValuePair(Of Long, Integer)(General.ConvertMonthDayOrder(EndDateTime).Ticks, i))
                    End If
                End If
            Next
        Catch
        End Try

        If Ticks.Count > 0 Then
            Ticks.Sort(New ListKeyValuePair1)

            RowIndex = Ticks(Ticks.Count - 1).Value
        End If

        Return RowIndex
    End Function

    ''' <summary>
    ''' Auto inserts and sorts UID List
    ''' </summary>
    Private Function UIDAutoInserSort(UIDBefore As String, UIDAfter As String, UIDNumber As String, TalkGroup As String, Hits As String, Duration As String, System As String, StartDateTime As String, EndDateTime As String,
                                  SystemTextTag As String, GroupTextTag As String, ChannelTextTag As String, Frequency As String, Filename As String, Save As String) As Integer

        ' Index 0 puts the row at the top. It is returned when auto-sort is off, when UIDSortFlag2
        ' is set, or when no sort column is chosen.
        If Not RecordAutoSort Then Return 0 '-----don't sort
        If UIDSortFlag2 Then Return 0
        If UIDList.SortName = String.Empty Then Return 0

        Dim UnsortValue As String = String.Empty
        Dim SortValue As String = String.Empty
        Dim Compare As Integer
        Dim SortLastValue As String = String.Empty
        Dim SortPreviousValue As String = String.Empty
        Dim InsertIndex As Integer
        ' UIDSortFlag1 stays raised during the search and is cleared on both the normal and the
        ' exception exits.
        UIDSortFlag1 = True
        Try
            Dim NumericComparison As Boolean
            Dim DateComparison As Boolean
            Dim PreviousNumericComparison As Boolean
            Dim PreviousDateComparison As Boolean

            '-----get unsorted value
            Select Case UIDList.SortName
                ' The new row's value for the primary sort column is picked here. UID columns
                ' compare as numbers only if the new value is numeric. UIDNumber, TalkGroup and
                ' Hits are always flagged numeric, but the comparison still falls back to string
                ' order when either side is not a number-or-period string.
                Case "UIDBefore" : UnsortValue = UIDBefore : NumericComparison = Common_PS_RF.IsNumericStr(UnsortValue)
                Case "UIDAfter" : UnsortValue = UIDAfter : NumericComparison = Common_PS_RF.IsNumericStr(UnsortValue)
                Case "UIDNumber" : UnsortValue = UIDNumber : NumericComparison = True
                Case "TalkGroup" : UnsortValue = General.SortTalkGroup(TalkGroup) : NumericComparison = True
                Case "Hits" : UnsortValue = Hits : NumericComparison = True
                Case "Duration" : UnsortValue = Duration
                Case "System" : UnsortValue = System
                Case "StartDateTime" : UnsortValue = StartDateTime : DateComparison = True
                Case "EndDateTime" : UnsortValue = EndDateTime : DateComparison = True
                Case "SystemTextTag" : UnsortValue = SystemTextTag
                Case "GroupTextTag" : UnsortValue = GroupTextTag
                Case "ChannelTextTag" : UnsortValue = ChannelTextTag
                Case "Frequency" : UnsortValue = Frequency
                Case "Filename" : UnsortValue = Filename
                Case "Save" : UnsortValue = Save
            End Select

            '-----get unsorted value for previous sort
            Select Case UIDList.PreviousSortName
                ' The same is done for the previous sort column, which breaks ties on the primary
                ' column.
                Case "UIDBefore" : SortLastValue = UIDBefore : PreviousNumericComparison = Common_PS_RF.IsNumericStr(SortLastValue)
                Case "UIDAfter" : SortLastValue = UIDAfter : PreviousNumericComparison = Common_PS_RF.IsNumericStr(SortLastValue)
                Case "UIDNumber" : SortLastValue = UIDNumber : PreviousNumericComparison = True
                Case "TalkGroup" : SortLastValue = General.SortTalkGroup(TalkGroup) : PreviousNumericComparison = True
                Case "Hits" : SortLastValue = Hits : PreviousNumericComparison = True
                Case "Duration" : SortLastValue = Duration
                Case "System" : SortLastValue = System
                Case "StartDateTime" : SortLastValue = StartDateTime : PreviousDateComparison = True
                Case "EndDateTime" : SortLastValue = EndDateTime : PreviousDateComparison = True
                Case "SystemTextTag" : SortLastValue = SystemTextTag
                Case "GroupTextTag" : SortLastValue = GroupTextTag
                Case "ChannelTextTag" : SortLastValue = ChannelTextTag
                Case "Frequency" : SortLastValue = Frequency
                Case "Filename" : SortLastValue = Filename
                Case "Save" : SortLastValue = Save
            End Select

            ' Rows are scanned from the bottom up. The first row the new value sorts after gives
            ' the position i + 1. If there is none, the row goes to index 0. For example,
            ' ascending Hits 1, 3, 5 with a new value of 4: 5 gives -1, 3 gives 1, so the insert
            ' index is 2.
            For i As Integer = UIDList.Count - 1 To 0 Step -1
                '-----get value
                SortValue = String.Empty
                Compare = -1
                Select Case UIDList.SortName
                    Case "UIDBefore" : SortValue = UIDList(i).UIDBefore
                    Case "UIDAfter" : SortValue = UIDList(i).UIDAfter
                    Case "UIDNumber" : SortValue = UIDList(i).UIDNumber
                    Case "TalkGroup" : SortValue = General.SortTalkGroup(UIDList(i).TalkGroup)
                    Case "Hits" : SortValue = UIDList(i).Hits
                    Case "Duration" : SortValue = UIDList(i).Duration
                    Case "System" : SortValue = UIDList(i).System
                    Case "StartDateTime" : SortValue = UIDList(i).StartDateTime
                    Case "EndDateTime" : SortValue = UIDList(i).EndDateTime
                    Case "SystemTextTag" : SortValue = UIDList(i).SystemTextTag
                    Case "GroupTextTag" : SortValue = UIDList(i).GroupTextTag
                    Case "ChannelTextTag" : SortValue = UIDList(i).ChannelTextTag
                    Case "Frequency" : SortValue = UIDList(i).Frequency
                    Case "Filename" : SortValue = UIDList(i).Filename
                    Case "Save" : SortValue = UIDList(i).Save
                End Select

                '-----compare
                If NumericComparison AndAlso General.IsNumberorPeriodStr(UnsortValue) AndAlso General.IsNumberorPeriodStr(SortValue) Then
                    Compare = Val(UnsortValue).CompareTo(Val(SortValue))
                ElseIf DateComparison AndAlso General.MyIsDate(UnsortValue) AndAlso General.MyIsDate(SortValue) Then
                    ' AddMilliseconds(1) makes an equal date compare as greater, so a new row goes
                    ' after existing rows with the same time, and dates never reach the tie-break.
                    Compare = DateTime.Compare(Convert.ToDateTime(General.ConvertMonthDayOrder(UnsortValue)).AddMilliseconds(1), Convert.ToDateTime(General.ConvertMonthDayOrder(SortValue)))
                Else
                    Compare = String.Compare(UnsortValue, SortValue)
                End If
                ' SortOrder 1 means descending, so the comparison is reversed.
                If UIDList.SortOrder = 1 Then Compare *= -1

                If Compare > 0 Then
                    InsertIndex = i + 1
                    Exit For

                ElseIf Compare = 0 Then
                    ' When primary values are equal, the previous sort column decides. If that
                    ' still does not put the new row after this one, the scan moves further up.
                    If UIDList.PreviousSortName <> String.Empty Then

                        '-----get value
                        SortPreviousValue = String.Empty
                        Compare = -1
                        Select Case UIDList.PreviousSortName
                            Case "UIDBefore" : SortPreviousValue = UIDList(i).UIDBefore
                            Case "UIDAfter" : SortPreviousValue = UIDList(i).UIDAfter
                            Case "UIDNumber" : SortPreviousValue = UIDList(i).UIDNumber
                            Case "TalkGroup" : SortPreviousValue = General.SortTalkGroup(UIDList(i).TalkGroup)
                            Case "Hits" : SortPreviousValue = UIDList(i).Hits
                            Case "Duration" : SortPreviousValue = UIDList(i).Duration
                            Case "System" : SortPreviousValue = UIDList(i).System
                            Case "StartDateTime" : SortPreviousValue = UIDList(i).StartDateTime
                            Case "EndDateTime" : SortPreviousValue = UIDList(i).EndDateTime
                            Case "SystemTextTag" : SortPreviousValue = UIDList(i).SystemTextTag
                            Case "GroupTextTag" : SortPreviousValue = UIDList(i).GroupTextTag
                            Case "ChannelTextTag" : SortPreviousValue = UIDList(i).ChannelTextTag
                            Case "Frequency" : SortPreviousValue = UIDList(i).Frequency
                            Case "Filename" : SortPreviousValue = UIDList(i).Filename
                            Case "Save" : SortPreviousValue = UIDList(i).Save
                        End Select

                        '-----compare
                        If PreviousNumericComparison AndAlso General.IsNumberorPeriodStr(SortLastValue) AndAlso General.IsNumberorPeriodStr(SortPreviousValue) Then
                            Compare = Val(SortLastValue).CompareTo(Val(SortPreviousValue))
                        ElseIf PreviousDateComparison AndAlso General.MyIsDate(SortLastValue) AndAlso General.MyIsDate(SortPreviousValue) Then
                            Compare = DateTime.Compare(Convert.ToDateTime(General.ConvertMonthDayOrder(SortLastValue)).AddMilliseconds(1), Convert.ToDateTime(General.ConvertMonthDayOrder(SortPreviousValue)))
                        Else
                            Compare = String.Compare(SortLastValue, SortPreviousValue)
                        End If
                        If UIDList.PreviousSortOrder = 1 Then Compare *= -1

                        If Compare > 0 Then
                            InsertIndex = i + 1
                            Exit For
                        End If
                    End If
                End If
            Next

            UIDSortFlag1 = False
            Return InsertIndex

        Catch
        End Try

        ' Any exception during the search gives index 0.
        UIDSortFlag1 = False
        Return 0
    End Function

    ''' <summary>
    ''' Renames duplicate file name
    ''' </summary>
    Private Function RenameDuplicateFilename(Path As String, Filename As String) As String
        Dim C As Integer
        Dim NewFilename As String

        Try
            ' A name that is not yet taken is returned unchanged. An error while checking falls
            ' through to numbering.
            If Not System.IO.File.Exists(Path & Filename) Then Return Filename
        Catch ex As Exception

        End Try

        ' " #n" is inserted before the last dot, starting at 2, until a free name is found. For
        ' example, "Unit.wav" becomes "Unit #2.wav", then "Unit #3.wav", and so on.
        C = 2
        Do
            NewFilename = Filename.Insert(Filename.LastIndexOf("."), " #" & C)
            If Not System.IO.File.Exists(Path & NewFilename) Then
                Filename = NewFilename : Exit Do
            End If
            C += 1
        Loop

        Return Filename
    End Function

    ''' <summary>
    ''' Returns file name based on settings
    ''' </summary>
    Private Function GetFileName(StartDateTime As String, RecorderUIDStartTime As DateTime) As String
        Dim Filename As String = String.Empty

        '------------------------------------------------------------------------
        '-----use custom formatter--------------------------
        Filename = General.GetFormatters(RecordUIDCustomFormat, RecorderUIDStartTime).Trim
        If Filename.Trim = String.Empty Then Filename = "No Custom Formatters Specified"

        '-----filter scanner header names for illegal charactors
        Filename = FilterFileNamesLegalCharactersOnly(Filename)

        '-----add extension-----------------------
        If AudioFormatREC = 1 Then
            Filename &= ".wav"
        ElseIf AudioFormatREC = 2 Then
            Filename &= ".mp3"
        End If

        Return Filename
    End Function

    ''' <summary>
    ''' Checks max record time
    ''' </summary>
    Private Sub CheckMaxTime(int1 As Integer)
        ' Rows without a file are never capped.
        If UIDList(int1).Filename.Trim = String.Empty Then Exit Sub
        Dim MaxTotalRecordTimeSeconds As Integer
        Try
            ' RecordTime text such as "5 Minutes" or "1 Minute" becomes 300 or 60 seconds. "None",
            ' or any text without "Minute", leaves the limit at 0, which means no cap.
            If RecordTime.Contains("None") Then
                MaxTotalRecordTimeSeconds = 0
            ElseIf RecordTime.Contains("Minute") Then
                MaxTotalRecordTimeSeconds = CInt(RecordTime.Replace("Minutes", String.Empty).Replace("Minute", String.Empty).Trim) * 60
            End If
            ' When the limit is reached, the row becomes "MaxTime" and RecordUIDReset is set. A
            ' text that CInt cannot parse is caught and leaves the row unchanged.
            If MaxTotalRecordTimeSeconds > 0 AndAlso General.GetSecondsFromDuration(UIDList(int1).Duration) >= MaxTotalRecordTimeSeconds Then
                UIDList(int1).Style = "MaxTime"
                RecordUIDReset = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Filters file directory for non legal charactors
    ''' </summary>
    Private Function FilterFolderLegalCharactersOnly(Path As String) As String
        ' Slashes, such as those from date formatters, are turned into dashes before other illegal
        ' characters are removed.
        Path = Path.Replace("/", "-")
        Path = General.RemoveFolderNonLegalCharactersOnly(Path).Trim
        ' Only colons after the first three characters become dashes, so a drive prefix like "C:\"
        ' survives. For example, "C:\Rec\12:30" becomes "C:\Rec\12-30".
        Path = Mid(Path, 1, 3) & Mid(Path, 4).Replace(":", "-")

        ' Trailing dots are stripped before the backslash is added, so the folder name never ends
        ' in a dot.
        Do Until Not Path.EndsWith(".")
            Path = Path.Remove(Path.Length - 1)
        Loop

        If Not Path.EndsWith("\") Then Path &= "\"
        Return Path
    End Function

    ''' <summary>
    ''' Filters file directory for non legal charactors
    ''' </summary>
    Private Function FilterFileNamesLegalCharactersOnly(Path As String) As String
        ' Slashes and colons become dashes and trailing dots are stripped. The extension is added
        ' afterwards by GetFileName.
        Path = Path.Replace("/", "-").Replace(":", "-")
        Path = General.RemoveFileNamesNonLegalCharactersOnly(Path).Trim

        Do Until Not Path.EndsWith(".")
            Path = Path.Remove(Path.Length - 1)
        Loop

        Return Path
    End Function

    ''' <summary>
    ''' Plays back selected rows
    ''' </summary>
    Private Sub PlayRecording()
        Dim FilePath As String
        Dim Filename As String
        Dim Selected As Boolean

        Dim FullPathnFilename As New List(Of String)
        Dim aline As String()
        ' The cancel flag is cleared so a Stop from an earlier run does not abort this one.
        _CancelallPlays = False

        Dim RowIndex As Integer
        Try
            ' Grid row indexes are used directly as UIDList indexes, so the grid order must match
            ' the list order.
            For Row As Integer = fMain.DataGridView16.Rows.Count - 1 To 0 Step -1
                If fMain.DataGridView16.Rows(Row).Selected Then
                    ' DoEvents lets a Stop click set _CancelallPlays during the scan.
                    Application.DoEvents()
                    Selected = True
                    If _CancelallPlays Then Exit Sub


                    FilePath = UIDList(Row).Path

                    If FilePath <> String.Empty Then
                        Filename = UIDList(Row).Filename

                        ' A row is playable only if it has a file name and its style is empty,
                        ' "Last Activity" or "MaxTime". Recording, missing and already-playing
                        ' rows are skipped.
                        If Filename.Trim <> String.Empty AndAlso (Not (UIDList(Row).Style <> String.Empty AndAlso UIDList(Row).Style <> "Last Activity") OrElse UIDList(Row).Style = "MaxTime") Then
                            ' Each queued entry packs path, file name, duration and start-time
                            ' ticks into one comma string. Commas in the path and name are written
                            ' as the literal text "Chr(44)" and restored before Play. The ticks
                            ' are used to find the row again, because rows can be inserted or
                            ' moved during playback.
                            FullPathnFilename.Add(FilePath.Replace(",", "Chr(44)") & "," & Filename.Replace(",", "Chr(44)") & "," & UIDList(Row).Duration & "," & General.ConvertMonthDayOrder(UIDList(Row).StartDateTime).Ticks)
                        End If
                    End If
                End If
            Next

            Dim PlayRecordStyle As String
            For Each L As String In FullPathnFilename

                PlayRecordStyle = String.Empty
                aline = L.Split(CChar(","))

                ' The row's own style is remembered so it can be restored after playback. Any
                ' other "Playback" row is cleared first, so only one row is marked.
                RowIndex = RecordFindStartDateTime(aline(3))
                If RowIndex > -1 Then PlayRecordStyle = UIDList(RowIndex).Style

                General.RecordUIDChangeStyle({"Playback"}, String.Empty)
                If RowIndex > -1 Then UIDList(RowIndex).Style = "Playback"

                Application.DoEvents()
                If _CancelallPlays Then
                    General.RecordUIDChangeStyle({"Playback"}, String.Empty)
                    If RowIndex > -1 Then fMain.DataGridView16.Rows(RowIndex).Selected = True

                    If RowIndex > -1 AndAlso PlayRecordStyle <> String.Empty Then UIDList(RowIndex).Style = PlayRecordStyle
                    Exit Sub
                End If

                ' _FinishPlay is cleared before Play, which sets it again itself if opening or
                ' playing fails.
                _FinishPlay = False
                Play(aline(0).Replace("Chr(44)", ","), aline(1).Replace("Chr(44)", ","), aline(2))

                ' The row is deselected while it plays and selected again afterwards, so the
                ' selection shows what is still left.
                If RowIndex > -1 Then fMain.DataGridView16.Rows(RowIndex).Selected = False
                ' This wait loop pumps messages so the play timer, the Next button and the Stop
                ' button can run. TimerPlayEvent or Selector ends it by setting _FinishPlay.
                Do
                    Application.DoEvents()
                    If _CancelallPlays Then
                        General.RecordUIDChangeStyle({"Playback"}, String.Empty)
                        RowIndex = RecordFindStartDateTime(aline(3))
                        If RowIndex > -1 AndAlso fMain.DataGridView16.Rows.Count > 0 Then fMain.DataGridView16.Rows(RowIndex).Selected = True
                        If RowIndex > -1 AndAlso PlayRecordStyle <> String.Empty Then UIDList(RowIndex).Style = PlayRecordStyle
                        Exit Sub
                    End If
                Loop Until _FinishPlay

                General.RecordUIDChangeStyle({"Playback"}, String.Empty)
                ' The row is found again by start ticks because its index may have changed while
                ' the file played.
                RowIndex = RecordFindStartDateTime(aline(3))
                If RowIndex > -1 Then fMain.DataGridView16.Rows(RowIndex).Selected = True

                If RowIndex > -1 AndAlso PlayRecordStyle <> String.Empty Then UIDList(RowIndex).Style = PlayRecordStyle
            Next
            ' After the last file, StopPlay(True) closes the device and resets the player
            ' controls.
            StopPlay(True)

        Catch ex As Exception
            General.RecordUIDChangeStyle({"Playback"}, String.Empty)

            StopPlay(True)
        End Try

        ' Label115 shows how many rows are selected.
        fMain.Label115.Text = fMain.DataGridView16.SelectedRows.Count

        If Not Selected Then Common_PS_RF.Message(Nothing, "Select At Least One Row", False)
    End Sub

    ''' <summary>
    ''' Plays recording
    ''' </summary>
    Private Sub Play(path As String, fname As String, duration As String)
        Try
            ' Any earlier file under the alias is closed first, so it can be reopened under the
            ' same name.
            Native.mciSendString("close play1", Nothing, 0, IntPtr.Zero)

            ' The file is opened as an mpegvideo device under the alias "play1". Every later
            ' status, seek, pause and resume command refers to that alias.
            _RetVal = Native.mciSendString("open " & Chr(34) & path & fname & Chr(34) & " Type mpegvideo alias play1", Nothing, 0, IntPtr.Zero)
            If _RetVal <> 0 Then
                MCIErrorMsg(_RetVal, 7)
                _FinishPlay = True
                StopPlay(False)
                Exit Sub
            End If

            ' A failed status query, or a length of zero, ends this file at once and lets the
            ' queue move on.
            _RetVal = Native.mciSendString("status play1 length", _RS, 128, IntPtr.Zero)
            If (_RetVal <> 0) OrElse Val(_RS) = 0 Then
                _FinishPlay = True
                StopPlay(False)
                Exit Sub
            End If

            _Length = Val(_RS)

            Dim Intro As String = "Playing:  " & fname
            Dim buffer As String = String.Empty
            Dim n As Integer

            ' The longest prefix of "Playing:  name" that fits Label183's width is found by
            ' shortening one character at a time. The rest of the text continues in Label180.
            Using g As Graphics = fMain.Label183.CreateGraphics
                For n = Intro.Length To 1 Step -1
                    buffer = Mid(Intro, 1, n)

                    Dim textSize As SizeF = g.MeasureString(Mid(buffer, 1, n), fMain.Label183.Font)
                    If textSize.Width < fMain.Label183.Width Then Exit For
                Next
            End Using

            fMain.Label183.Text = buffer
            fMain.Label180.Text = Mid(Intro, n + 1)

            fMain.Label182.Text = "Length: " & duration
            ' Setting the trackbar maximum to the MCI length lets positions be used as trackbar
            ' values unchanged.
            fMain.TrackBar1.Maximum = _Length
            fMain.TrackBar1.UnLocked = True

            ' The timer starts before play so the first position polls begin straight away.
            _TimerPlay.Start()

            _RetVal = Native.mciSendString("play play1", Nothing, 0, IntPtr.Zero)
            If _RetVal <> 0 Then
                MCIErrorMsg(_RetVal, 8)
                _FinishPlay = True
                StopPlay(False)
                Exit Sub
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Moves the trackbar based on timer time
    ''' </summary>
    Private Sub TimerPlayEvent(source As Object, e As EventArgs)
        ' While paused, no tick can report the end of the file.
        If _Playmode = "paused" Then Exit Sub

        ' The buffer is reset, then the position is polled every 20 ms until it is nonzero or MCI
        ' returns an error. This waits out the zero position at the very start of playback.
        _RS = Space(128)
        Try
            Do Until Val(_RS) <> 0
                Thread.Sleep(20)
                Application.DoEvents()
                _RetVal = Native.mciSendString("status play1 position", _RS, 128, IntPtr.Zero)
                If _RetVal <> 0 Then
                    Exit Do
                End If
            Loop
        Catch
        End Try

        ' The file counts as finished on an MCI error, a zero position, or a position at or past
        ' _Length.
        If (_RetVal <> 0) OrElse Val(_RS) = 0 OrElse _Length <= Val(_RS) Then
            _FinishPlay = True
            Exit Sub
        End If

        fMain.TrackBar1.Value = Val(_RS)
    End Sub

    ''' <summary>
    ''' Stops recording
    ''' </summary>
    Private Sub StopPlay(all As Boolean)
        ' all = True also cancels the rest of PlayRecording's queue. False, used by Play on
        ' errors, only ends the current file.
        _TimerPlay.Stop()
        If all Then _CancelallPlays = True

        Try
            Native.mciSendString("close play1", Nothing, 0, IntPtr.Zero)
        Catch
        End Try

        fMain.Label183.Text = "Playing:"
        fMain.Label180.Text = String.Empty
        fMain.Label182.Text = "Length:"
        fMain.TrackBar1.Value = 0
        fMain.TrackBar1.UnLocked = False

        ' Checkboxes 103, 104 and 105 are the play, stop and pause indicators that Selector sets.
        ' All are cleared here.
        fMain.RecorderUIDCheckBox103.Checked = False
        fMain.RecorderUIDCheckBox104.Checked = False
        fMain.RecorderUIDCheckBox105.Checked = False
    End Sub

    ''' <summary>
    ''' Gets mode
    ''' </summary>
    Private Function MCIMode(str1 As String) As String
        Try
            ' The MCI reply is null-terminated in _RS, and the text before the first Chr(0) is
            ' returned. If no null is found, Left throws and the function returns Nothing, which
            ' VB's = treats as equal to String.Empty.
            Native.mciSendString("status " & str1 & " mode", _RS, 128, IntPtr.Zero)
            Dim l As Integer = InStr(_RS, Chr(0))
            Return Left(_RS, l - 1)
        Catch
        End Try
    End Function

    Private Sub MCIErrorMsg(retval As Integer, type As Integer)
    End Sub

    ''' <summary>
    ''' Play/Stop Control
    ''' </summary>
    Public Sub Selector(Type As Integer)
        ' With no wave output device, playback is refused before any MCI command is sent.
        If Native.waveOutGetNumDevs() = 0 Then
            Common_PS_RF.Message(Nothing, "Audio Playback Device Not Found", False)
            Exit Sub
        End If

        _Playmode = MCIMode("play1")
        Try
            Select Case Type
                Case 1 'play
                    ' Play with nothing open starts PlayRecording. That call blocks, pumping
                    ' messages, until the queue finishes or is cancelled, and only then unticks
                    ' the play indicator.
                    If _Playmode = "stopped" OrElse _Playmode = String.Empty Then
                        fMain.RecorderUIDCheckBox103.Checked = True
                        fMain.RecorderUIDCheckBox104.Checked = False
                        fMain.RecorderUIDCheckBox105.Checked = False

                        fMain.TrackBar1.Focus()
                        PlayRecording()

                        fMain.RecorderUIDCheckBox103.Checked = False
                        fMain.DataGridView16.Focus()
                    ElseIf _Playmode = "playing" Then
                        ' Pressing Play during playback acts as Stop for the whole queue.
                        StopPlay(True)
                    ElseIf _Playmode = "paused" Then
                        fMain.RecorderUIDCheckBox103.Checked = True
                        fMain.RecorderUIDCheckBox104.Checked = False
                        fMain.RecorderUIDCheckBox105.Checked = False

                        Native.mciSendString("resume play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar1.Focus()
                    End If
                Case 2 'stop
                    StopPlay(True)
                Case 3 'pause
                    ' Pause toggles: playing goes to paused, and paused resumes.
                    If _Playmode = String.Empty Then Exit Select

                    If _Playmode = "playing" Then
                        fMain.RecorderUIDCheckBox103.Checked = False
                        fMain.RecorderUIDCheckBox104.Checked = False
                        fMain.RecorderUIDCheckBox105.Checked = True

                        Native.mciSendString("pause play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar1.Focus()
                    ElseIf _Playmode = "paused" Then
                        fMain.RecorderUIDCheckBox103.Checked = True
                        fMain.RecorderUIDCheckBox104.Checked = False
                        fMain.RecorderUIDCheckBox105.Checked = False
                        Native.mciSendString("resume play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar1.Focus()
                    End If
                Case 4 'next
                    ' Next sets _FinishPlay so PlayRecording's wait loop exits, and Play then
                    ' closes "play1" before opening the next file. The resume keeps the
                    ' TimerPlayEvent polling from being skipped in the "paused" state.
                    If _Playmode = String.Empty OrElse _Playmode = "stopped" Then Exit Select

                    If _Playmode = "playing" Then
                        _FinishPlay = True
                        Native.mciSendString("resume play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar1.Focus()
                    ElseIf _Playmode = "paused" Then
                        fMain.RecorderUIDCheckBox103.Checked = True
                        fMain.RecorderUIDCheckBox104.Checked = False
                        fMain.RecorderUIDCheckBox105.Checked = False

                        _FinishPlay = True
                        Native.mciSendString("resume play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar1.Focus()
                    End If
            End Select
        Catch
        End Try

        ' The mode is re-read so TimerPlayEvent and TrackBarUp see the state after this command.
        _Playmode = MCIMode("play1")
    End Sub

    ''' <summary>
    ''' Row index based on start date time
    ''' </summary>
    Private Function RecordFindStartDateTime(Ticks As String) As Integer
        ' The first row whose parsed start time matches the ticks exactly is returned. A parse
        ' error stops the search and gives -1.
        If UIDList.Count = 0 Then Return -1
        Try
            For D As Integer = 0 To UIDList.Count - 1
                If General.ConvertMonthDayOrder(UIDList(D).StartDateTime).Ticks = CDbl(Ticks) Then Return D
            Next
        Catch ex As Exception

        End Try
        Return -1
    End Function

    ''' <summary>
    ''' Moves trackbar up
    ''' </summary>
    Public Sub TrackBarUp()
        ' Releasing the trackbar resumes play, so a paused player shows as playing again.
        If _Playmode = "paused" Then
            fMain.RecorderUIDCheckBox103.Checked = True
            fMain.RecorderUIDCheckBox104.Checked = False
            fMain.RecorderUIDCheckBox105.Checked = False
        End If

        ' The trackbar value is in MCI time units, because its maximum was set from _Length.
        ' Seeking to it and playing restarts from the dragged point.
        _TimerPlay.Start()
        Try
            Native.mciSendString("seek play1 to " & fMain.TrackBar1.Value, Nothing, 0, IntPtr.Zero)
            Native.mciSendString("play play1", Nothing, 0, IntPtr.Zero)
        Catch
        End Try

        _Playmode = MCIMode("play1")
    End Sub

    ''' <summary>
    ''' Moves trackbar down
    ''' </summary>
    Public Sub TrackBarDown()
        ' The timer stops and playback pauses while the trackbar is held, so polling does not move
        ' the thumb under the user.
        _TimerPlay.Stop()
        Try
            Native.mciSendString("pause play1", Nothing, 0, IntPtr.Zero)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' File system watcher_Deleted
    ''' </summary>
    Private Sub RecordingsFileChanged(sender As Object, e As IO.FileSystemEventArgs)
        ' Only deletions change rows. Double backslashes in both paths are collapsed before
        ' comparing, and each matching row is styled "FileMissing".
        If UIDList.Count = 0 Then Exit Sub

        Select Case e.ChangeType
            Case WatcherChangeTypes.Created : Return

            Case WatcherChangeTypes.Changed

            Case WatcherChangeTypes.Deleted
                For i As Integer = 0 To UIDList.Count - 1
                    Try
                        If UIDList(i).Filename.Trim <> String.Empty AndAlso CStr(UIDList(i).Path & UIDList(i).Filename).Replace("\\", "\") = e.FullPath.Replace("\\", "\") Then
                            UIDList(i).Style = "FileMissing"
                        End If
                    Catch
                    End Try
                Next
                Return

            Case WatcherChangeTypes.Renamed

            Case WatcherChangeTypes.All
        End Select
    End Sub

    Private Function GetUIDHits(UID As String) As String

        ' Commas in the system name are escaped so the stored "UID,system,count" entry still
        ' splits into exactly three parts.
        Dim SystemName As String = ScannerData1.SystemName.Replace(",", "Chr(44)")

        Try
            ' An empty UID or system name counts as a first hit and is not stored.
            If UID = String.Empty Then Return "1"
            If SystemName = String.Empty Then Return "1"

            Dim aline As String()


            Select Case ScannerClass
                Case 2
                    ' For ScannerClass 2, entries match on UID alone. For example, "1234,SysA,7"
                    ' becomes "1234,SysA,8" and "8" is returned. A count above 999999 wraps back
                    ' to 1.
                    For i As Integer = 0 To UIDHitsList.Count - 1
                        aline = UIDHitsList(i).Split(CChar(","))
                        If aline.Length = 3 AndAlso Common_PS_RF.IsNumericStr(aline(2)) Then
                            If UID = aline(0) Then
                                aline(2) = CStr(CInt(aline(2)) + 1)
                                If CInt(aline(2)) > 999999 Then aline(2) = "1"
                                UIDHitsList(i) = UID & "," & aline(1) & "," & aline(2)
                                Return aline(2)
                            End If
                        End If
                    Next

                Case 3, 4
                    For i As Integer = 0 To UIDHitsList.Count - 1
                        aline = UIDHitsList(i).Split(CChar(","))
                        If aline.Length = 3 AndAlso Common_PS_RF.IsNumericStr(aline(2)) Then
                            ' For ScannerClass 3 or 4, both the UID and the system must match.
                            If UID = aline(0) AndAlso SystemName = aline(1) Then
                                aline(2) = CStr(CInt(aline(2)) + 1)
                                If CInt(aline(2)) > 999999 Then aline(2) = "1"
                                UIDHitsList(i) = UID & "," & aline(1) & "," & aline(2)
                                Return aline(2)
                            End If
                        End If
                    Next

            End Select
        Catch
        End Try

        ' When no entry matches, including every call with another ScannerClass, a new entry with
        ' count 1 is added.
        UIDHitsList.Add(UID & "," & SystemName & ",1")

        Return "1"
    End Function

#Region "Dispose"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

                ' The timers are unhooked and disposed before the session is finalised, so no tick
                ' can touch the row during StopRecordLogging.
                RemoveHandler _TimerRecord.Elapsed, AddressOf TimerRecordEvent
                RemoveHandler _TimerPlay.Tick, AddressOf TimerPlayEvent

                _TimerRecord.Dispose()
                _TimerPlay.Dispose()

                StopRecordLogging(6)

                StopPlay(True)

                ' From here on, errors are skipped so closing all MCI devices and the watcher
                ' still happens.
                On Error Resume Next
                Native.mciSendString("close all", Nothing, 0, IntPtr.Zero)

                If fwatcherRecordings IsNot Nothing Then
                    RemoveHandler fwatcherRecordings.Deleted, AddressOf RecordingsFileChanged
                    fwatcherRecordings.Dispose()
                End If
            End If

        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


End Class
