' Records scanner audio into dated folders, keeps one row per recording in the shared RecordList
' behind the main form's recordings grid, and plays selected recordings back through MCI string
' commands. StartRecordLogging picks a folder and either resumes a matching earlier row or creates
' a uniquely named file and a sorted new row. It then starts a one-second timer whose ticks grow
' that row's duration and metadata until StopRecordLogging closes the file, renames it and may
' drop it if it is too short. The row being recorded is found again at each step by its Style
' value, so Style also carries the record, blank, playback, missing and max-time states. Playback
' runs through Selector, which starts a blocking playlist loop that pumps window messages while a
' 50 ms timer moves the track bar and signals the end of each file, and a file system watcher
' marks rows whose files are deleted. Option Compare Text makes every = and Select Case string
' comparison here case-insensitive.
Option Compare Text
Option Strict On
Option Explicit On
Imports System.Runtime.InteropServices.Marshal

''' <summary>
''' Owns the two timers, the MCI alias play1 and the folder watcher; disposing it releases all of
''' them and also ends any recording and playback in progress.
''' </summary>
Public Class Recorder : Implements IDisposable

#Region "Declarations"
    ''' <summary>
    ''' Holds the last MCI mode string read for play1, such as playing, paused or stopped;
    ''' TimerPlayEvent skips its work while it reads paused.
    ''' </summary>
    Private _Playmode As String
    ''' <summary>
    ''' Shared 128-character reply buffer for the MCI status queries in Play, TimerPlayEvent and
    ''' MCIMode; each query overwrites it, so its contents only mean something right after the call
    ''' that filled it.
    ''' </summary>
    Private _RS As String = Space(128)
    ''' <summary>
    ''' MCI return code of the latest command, where zero means success.
    ''' </summary>
    Private _RetVal As Integer
    ''' <summary>
    ''' Length of the open file as reported by status length; it becomes the track bar maximum and
    ''' the end marker in TimerPlayEvent.
    ''' </summary>
    Private _Length As Integer
    ''' <summary>
    ''' Set when the current file ends, fails to open or is skipped; PlayRecording waits until it
    ''' turns True, then moves to the next item.
    ''' </summary>
    Private _FinishPlay As Boolean
    ''' <summary>
    ''' Set by StopPlay(True) and checked inside PlayRecording's loops to abandon the whole
    ''' playlist.
    ''' </summary>
    Private _CancelallPlays As Boolean
    ''' <summary>
    ''' Elapsed is raised on the UI thread through SynchronizingObject, set when recording starts.
    ''' The Forms timer below ticks on the UI thread.
    ''' </summary>
    Private _TimerRecord As New System.Timers.Timer
    Private _TimerPlay As New Windows.Forms.Timer
    ''' <summary>
    ''' Start time that the active row's duration is measured from; it is moved back when a row is
    ''' resumed and forward after each blank period in mode 2.
    ''' </summary>
    Private _RecordStartTimeDuration As DateTime
#End Region

    ''' <summary>
    ''' Raised with code 3 and data "7" when the radio stops responding during a mode 1 or 2
    ''' recording.
    ''' </summary>
    Public Event UpdateGUI(ByVal Code As Integer, ByVal Data As Object)

    ''' <summary>
    ''' Watches the recordings folder tree for deleted files and is replaced each time
    ''' CheckOrChangeFolderLocation runs.
    ''' </summary>
    Private fwatcherRecordings As System.IO.FileSystemWatcher

    ''' <summary>
    ''' Records when a mode 2 blank period began; the #12:00:00 AM# literal, the default Date value,
    ''' means no blank period is pending.
    ''' </summary>
    Private _tempTime As Date

    ''' <summary>
    ''' Wires both timer handlers once; the record timer is not started here and only gets its
    ''' SynchronizingObject in StartRecordLogging, so its first Elapsed can only come after a
    ''' recording starts.
    ''' </summary>
    Public Sub New()

        AddHandler _TimerRecord.Elapsed, AddressOf TimerRecordEvent
        AddHandler _TimerPlay.Tick, AddressOf TimerPlayEvent

        ' The one-second record tick sets how finely the grid's duration advances; the 50 ms play
        ' tick sets how often the track bar follows the playback position.
        _TimerRecord.Interval = 1000
        _TimerPlay.Interval = 50

    End Sub

    ''' <summary>
    ''' Normalizes RecordingFolder, creates it if needed and builds a new deletion watcher on it. If
    ''' the folder cannot be created, it unchecks the recorder box, shows a message and returns
    ''' without starting a watcher.
    ''' </summary>
    Public Sub CheckOrChangeFolderLocation()

        ' The old watcher is unhooked and disposed first so that changing folders never leaves two
        ' watchers raising Deleted against the same list.
        If fwatcherRecordings IsNot Nothing Then
            RemoveHandler fwatcherRecordings.Deleted, AddressOf RecordingsFileChanged
            fwatcherRecordings.Dispose()
        End If

        'Windows often barfs when you attempt to write to the WACK Catalist I:\
        'this problem seems to be fixed by making the path to the I:\Recordings\ look like \\psf\Home\Desktop\:\Recordings\
        'If it is  a network path then the encoder to work.
        'I have done it this way for the following reasons:
        'Using SharedFolderNameInfo.ConnectionName barfs when using a UNC path \\192.168.1.100\Foo
        'When using Mac Parallels when starting ProScan the UNC path I:\Recordings becomes \\psf\Home\Desktop\:\Recordings\
        'however when authentication is needed to access the I: drive the ConnectionName is set to the UNC path which is a very bad
        'way of trying to construct the correct path \\psf\Home\Desktop\:\Recordings\

        RecordingFolder = RecordingFolder.Trim

        'This repairs versions of ProScan that made I:\\\\Recordings\\\\ instead of I:\Recordings\
        If RecordingFolder.EndsWith("\\") Then
            ' Only one of the two trailing backslashes is removed; the next check then sees a
            ' single trailing backslash and leaves it, so "I:\Recordings\\" becomes
            ' "I:\Recordings\".
            RecordingFolder = RecordingFolder.Substring(0, RecordingFolder.Length - 1)
        End If

        ' Later code builds paths by plain concatenation onto RecordingFolder, so the folder must
        ' end in a backslash.
        If Not RecordingFolder.EndsWith("\") Then
            RecordingFolder &= "\"
        End If

        ' A mapped network drive letter is swapped for its UNC form, so the stored folder and
        ' every path built from it use the UNC path.
        If IsNetworkDrive(RecordingFolder) Then
            RecordingFolder = GetUNCPath(RecordingFolder)
        End If

        ' PathTooLongException is caught ahead of the general handler because VB only reaches a
        ' more specific Catch when it comes first.
        If Not System.IO.Directory.Exists(RecordingFolder) Then
            Try
                System.IO.Directory.CreateDirectory(RecordingFolder)
            Catch ex As System.IO.PathTooLongException
                fMain.RecorderCheckBox101.Checked = False
                Common_PS_RF.Message(fMain, "Recorder Unable To Start" & vbCr & vbCr & "The specified path is too long. The directory name must be less than 248 characters." & vbCr & RecordingFolder & vbCr & vbCr & "Correct then restart the Recorder", False)
                Exit Sub
            Catch ex As Exception
                fMain.RecorderCheckBox101.Checked = False
                Common_PS_RF.Message(fMain, "Recorder Unable To Start" & vbCr & vbCr & ex.Message & vbCr & RecordingFolder & vbCr & vbCr & "Correct then restart the Recorder", False)
                Exit Sub
            End Try
        End If

        Try
            fwatcherRecordings = New System.IO.FileSystemWatcher
            fwatcherRecordings.Path = RecordingFolder
            ' SynchronizingObject makes Deleted events run on fMain's UI thread, where
            ' RecordingsFileChanged can change RecordList alongside the grid.
            fwatcherRecordings.SynchronizingObject = fMain
            AddHandler fwatcherRecordings.Deleted, AddressOf RecordingsFileChanged
            fwatcherRecordings.EnableRaisingEvents = True
            ' Subdirectories are watched because recordings go into subfolders built by
            ' GetFormatters or the VOX dated folders, not into the root.
            fwatcherRecordings.IncludeSubdirectories = True
        Catch ex As Exception
            'Do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Starts a recording at StartTime. Any current recording is stopped first and a target folder
    ''' is built according to RecorderMode. Then either an earlier matching row is resumed or a new
    ''' file and row are created, and finally the row is positioned and the record timer started.
    ''' Nothing happens until ProgramFinishedLoading is set, or while FileRecord1 is Nothing.
    ''' </summary>
    Public Sub StartRecordLogging(ByVal from As Integer, ByVal StartTime As DateTime)

        If Not ProgramFinishedLoading Then Exit Sub

        ' The previous file is closed and its row restyled before a new row is chosen, so the
        ' style lookups that follow see no earlier active recording.
        StopRecordLogging(5)

        If FileRecord1 Is Nothing Then Exit Sub

        Dim RecordRow As Integer = -1
        Dim RecordingPath As String = String.Empty
        Dim RecordingFilename As String = String.Empty

        ' Formatted text form of StartTime; it becomes the new row's start and end text and, in
        ' VOX mode, part of the file name.
        Dim RecorderStartTime As String = GetCurrentDateTime(2, StartTime)

        ' A cell still in edit mode is committed first so a pending edit is not lost when rows are
        ' inserted or moved below.
        If fMain.DataGridView9.CurrentCell IsNot Nothing Then
            If fMain.DataGridView9.CurrentCell.IsInEditMode Then
                fMain.DataGridView9.EndEdit()
            End If
        End If

        ' Rows marked Last Activity go back to an empty style, which also makes them candidates
        ' again for FindRecordRow, since it only accepts rows with an empty style.
        RecordChangeStyle({"Last Activity"}, String.Empty)

        RecordingFolder = RecordingFolder.Trim

        ' Modes 1 and 2 build the subfolder from the RecordingOrganize formatters at StartTime;
        ' mode 3 always uses VOX\ followed by StartTime's month-day-year and a backslash.
        Select Case RecorderMode
            Case 1, 2
                RecordingPath = RecordingFolder & GetFormatters(RecordingOrganize, StartTime)

            Case 3 ' VOX
                RecordingPath = RecordingFolder & "VOX\" & Format(StartTime, "MM-dd-yy") & "\"

        End Select
        ' Filtering also guarantees the trailing backslash that the file name is appended to.
        RecordingPath = FilterFolderLegalCharactersOnly(RecordingPath).Trim

        If Not System.IO.Directory.Exists(RecordingPath) Then
            Try
                System.IO.Directory.CreateDirectory(RecordingPath)

            Catch ex As Exception
                fMain.RecorderCheckBox101.Checked = False
                Common_PS_RF.Message(fMain, "Recorder Stopped" & vbCr & vbCr & ex.Message & vbCr & RecordingPath & vbCr & vbCr & "Correct then restart the Recorder", False)
                Exit Sub
            End Try
        Else
            ' Only a folder that already existed can hold an earlier row to resume; with
            ' CheckBox12 checked the lookup is skipped and every recording gets a new row.
            If fMain.CheckBox12.Checked Then Else RecordRow = FindRecordRow(RecordingPath)
        End If 'Not System.IO.Directory.Exists(RecordingPath) Then

        ' A new row gets a name from GetFileName that RenameDuplicateFilename makes unique in the
        ' folder, so an existing file is never opened over.
        If RecordRow = -1 Then
            Dim t As String = GetFileName(RecorderStartTime, StartTime).Trim
            RecordingFilename = RenameDuplicateFilename(RecordingPath, t)

            FileRecord1.StartRecord(RecordingPath & RecordingFilename)
        Else
            RecordingFilename = RecordList(RecordRow).Filename
            ' Resuming reopens the earlier row's file. If StartRecord reports failure, a fresh
            ' unique file is started instead and RecordRow is reset so the code below inserts a
            ' new row for it.
            If Not FileRecord1.StartRecord(RecordingPath & RecordingFilename) Then
                Dim t As String = GetFileName(RecorderStartTime, StartTime).Trim
                RecordingFilename = RenameDuplicateFilename(RecordingPath, t)
                FileRecord1.StartRecord(RecordingPath & RecordingFilename)
                RecordRow = -1
            End If
        End If

        ' Outside VOX mode the pre-record setting moves StartTime back, so the new row's duration
        ' starts with that pre-roll; for example "2 Seconds" with a StartTime of 10:00:00 gives
        ' 09:59:58. An unrecognized setting counts as zero.
        If PreRecordTime <> "Off" Then
            If RecorderMode <> 3 Then 'Not VOX Mode

                Dim ptime As Double

                Select Case PreRecordTime
                    Case ".5 Second" : ptime = 0.5
                    Case "1 Second" : ptime = 1
                    Case "2 Seconds" : ptime = 2
                    Case "5 Seconds" : ptime = 5
                    Case Else : ptime = 0
                End Select

                StartTime = StartTime.AddSeconds(ptime * -1)

            End If 'RecorderMode <> 3
        End If 'PreRecordTime <> "Off"

        ' New rows go in at the index RecordAutoInserSort computes from the current sort, which is
        ' 0, the top, when auto sort is off, a sort is running or no sort column is set.
        If RecordRow = -1 Then

            Dim UID2 As String = GetRecordUID()
            Dim ttaag As String = GetTextTag()

            RecordRow = RecordAutoInserSort(RecordingFilename, "False", Getchan, ScannerData1.TalkGroup, ScannerData1.Frequency, ScannerData1.Tone, FormatDuration(StartTime), ttaag, ScannerData1.GroupName, ScannerData1.ChannelName, RecorderStartTime, String.Empty, RecorderStartTime, UID2, ScannerData1.UID3)
            RecordList.Insert(RecordRow, New RecordingData(RecordingFilename, "False", Getchan(), ScannerData1.TalkGroup, ScannerData1.Frequency, ScannerData1.Tone, FormatDuration(StartTime), ttaag, ScannerData1.GroupName, ScannerData1.ChannelName, String.Empty, RecorderStartTime, String.Empty, String.Empty, RecordingPath, "Record", RecorderStartTime, UID2, ScannerData1.UID3))

            fMain.Label59.Text = CStr(RecordList.Count)

            _RecordStartTimeDuration = StartTime

        Else
            RecordList(RecordRow).Style = "Record"

            ' A resumed row's duration continues from its stored value because the start is moved
            ' back by that many seconds plus one; a stored 30 seconds with a StartTime of 10:00:00
            ' gives a start of 09:59:29.
            If ValidateDuration(RecordList(RecordRow).Duration) Then
                _RecordStartTimeDuration = StartTime.AddSeconds((GetSecondsFromDuration(RecordList(RecordRow).Duration) * -1) - 1)
            Else
                'If Duration from page load is invalid then start with the duration of 0
                _RecordStartTimeDuration = Now
            End If

        End If

        ' RecordRow is at least 0 on every path that reaches here, so the new or resumed row is
        ' placed by ComboBox14's index: moved to the top, only scrolled into view, or moved to the
        ' end.
        If RecordRow > -1 Then
            Select Case fMain.ComboBox14.SelectedIndex
                Case 0 ' Top
                    Dim RowData As RecordingData = RecordList(RecordRow)
                    RecordList.RemoveAt(RecordRow)
                    RecordList.Insert(0, RowData)
                    ScrollGrid(fMain.DataGridView9, 0)
                Case 1 ' Scroll
                    ScrollGrid(fMain.DataGridView9, RecordRow)
                Case 2 ' Bottom
                    Dim RowData As RecordingData = RecordList(RecordRow)
                    RecordList.RemoveAt(RecordRow)
                    RecordList.Insert(RecordList.Count, RowData)
                    ScrollGrid(fMain.DataGridView9, RecordList.Count)
            End Select
        End If

        ' Clearing the blank marker keeps a pause left over from an earlier recording from being
        ' added to this row's start time.
        _tempTime = #12:00:00 AM#

        ' One tick runs immediately so the row gets its style and first duration without waiting a
        ' second; only after that is the timer bound to fMain and started.
        TimerRecordEvent(Nothing, Nothing)
        _TimerRecord.SynchronizingObject = fMain
        _TimerRecord.Start()

    End Sub

    ''' <summary>
    ''' Stops the timer and the file writer, marks the finished row Last Activity with its end time,
    ''' optionally writes the stop time into the file name and renames the file on disk to match. It
    ''' then drops the row and file if the recording was shorter than RecordSecondsDelete. With no
    ''' active row it still stops the writer, passing empty tone and ID values.
    ''' </summary>
    Public Sub StopRecordLogging(ByVal from As Integer)
        ' On Error Resume Next

        Dim RecordingPath As String = String.Empty
        Dim RecordRow As Integer = RecordFindStyle({"Record", "Record Blank"})

        ' The timer stops before the writer so that no tick can update or restyle the row while it
        ' is being closed.
        _TimerRecord.Stop()

        If FileRecord1 IsNot Nothing Then
            If RecordRow > -1 AndAlso RecordList.Count > 0 Then
                ' StopRecording returns the path of the file it wrote; an empty result skips all
                ' of the renaming and restyling below.
                RecordingPath = FileRecord1.StopRecording(RecordList(RecordRow).Tone, RecordList(RecordRow).UID, RecordList(RecordRow).UIDNumber)
            Else
                RecordingPath = FileRecord1.StopRecording(String.Empty, String.Empty, String.Empty)
            End If
        End If

        RecordChangeStyle({"Record", "Record Blank"}, "Last Activity")

        If RecordingPath <> String.Empty AndAlso RecordRow > -1 Then
            RecordList(RecordRow).Style = "Last Activity"
            RecordList(RecordRow).EndDateTime = Common_PS_RF.GetCurrentDateTime(2)

            Dim f As String = RecordList(RecordRow).Filename

            ' With RecordingAppendToTime on, any earlier " TO " suffix is cut off and the current
            ' stop time, with colons turned into dashes, is inserted before the extension of the
            ' current format. If GetCurrentTime gave 10:05:12, "Fire TO 10-01-00.wav" would become
            ' "Fire.wav" and then "Fire TO 10-05-12.wav".
            If RecordingAppendToTime Then

                Dim startindex As Integer = f.LastIndexOf(" TO ")

                If startindex > -1 Then
                    If AudioFormatREC = 1 Then

                        f = f.Remove(startindex) & ".wav"

                    ElseIf AudioFormatREC = 2 Then

                        f = f.Remove(startindex) & ".mp3"
                    End If
                End If

                Dim search As Integer = -1

                If AudioFormatREC = 1 Then

                    search = f.ToUpper.LastIndexOf(".WAV")

                ElseIf AudioFormatREC = 2 Then

                    search = f.ToUpper.LastIndexOf(".MP3")
                End If

                If search > -1 Then
                    f = f.Insert(search, " TO " & GetCurrentTime(Now).Replace(":", "-"))
                End If
            End If

            RecordList(RecordRow).Filename = f

            ' When the final name differs from the file the writer produced, any file already at
            ' the target is deleted and the new file is moved onto that name, so the row and the
            ' disk agree.
            If RecordingPath <> RecordList(RecordRow).Path & f Then
                IO.File.Delete(RecordList(RecordRow).Path & f)
                IO.File.Move(RecordingPath, RecordList(RecordRow).Path & f)
            End If

            If Not IO.File.Exists(RecordList(RecordRow).Path & RecordList(RecordRow).Filename) Then
                RecordList(RecordRow).Style = "FileMissing"
            End If
        End If

        ' Delete < N Seconds From Grid And File: a shorter recording leaves the grid with its file.
        If RecordRow > -1 AndAlso RecordRow < RecordList.Count AndAlso GetSecondsFromDuration(RecordList(RecordRow).Duration) < Val(RecordSecondsDelete) Then
            ' The row's file is deleted and the row removed when its duration in seconds is below
            ' Val(RecordSecondsDelete); with a setting of "5", a 3-second recording disappears
            ' from both. The index check covers a list that changed size above.
            DeleteRecordingFile(RecordList(RecordRow).Path & RecordList(RecordRow).Filename)
            RecordList.RemoveAt(RecordRow)
        End If

    End Sub

    ''' <summary>
    ''' Runs every second and updates the duration time. Also does delay close.
    ''' </summary>
    Private Sub TimerRecordEvent(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Each tick finds the active row by style and takes one of four paths, chosen by
        ' RecorderMode, RadioResponding and the VOX latch; exceptions are swallowed so a bad tick
        ' leaves the timer running.
        Try
            Dim RecordRow As Integer = RecordFindStyle({"Record", "Record Blank"})

            If RecordRow > -1 Then
                ' A silent radio in modes 1 and 2 drops the row out of the Record styles, so later
                ' ticks and StopRecordLogging, which search for those styles, no longer find it.
                If RadioResponding = False AndAlso (RecorderMode = 1 OrElse RecorderMode = 2) Then
                    If RecordList(RecordRow).Style = "Record" OrElse RecordList(RecordRow).Style = "Record Blank" Then
                        RecordList(RecordRow).Style = String.Empty
                    End If
                    RaiseEvent UpdateGUI(3, "7")

                ElseIf RecorderMode = 1 OrElse
                        (RecorderMode = 2 AndAlso VOX_IsVOXLatched) Then
                    'Code to record all no matter what for Channel and Group of frequency Modes
                    'and VOX Scan_mode will only record on PreClick and Latch.

                    RecordList(RecordRow).Style = "Record"

                    ' After a blank period in mode 2 the start time is pushed forward by the
                    ' blank's length so the duration counts only latched time; a blank from
                    ' 10:00:05 to 10:00:08 moves the start 3 seconds later.
                    If _tempTime <> #12:00:00 AM# Then
                        _RecordStartTimeDuration = _RecordStartTimeDuration.AddSeconds(Now.Subtract(_tempTime).TotalSeconds)
                    End If
                    RecordList(RecordRow).Duration = FormatDuration(_RecordStartTimeDuration)
                    RecordList(RecordRow).EndDateTime = GetCurrentDateTime(2)

                    ' May restyle the row MaxTime and request a reset once the configured limit is
                    ' reached.
                    CheckMaxTime(RecordRow)
                    _tempTime = #12:00:00 AM#

                ElseIf RecorderMode = 3 Then
                    'VOX will utilize the talkgroup and scanner data1 and rescan the
                    'talkgroup / frequency / tone when they change while recording 
                    'because conditions can change between squelch opening while recording
                    RecordList(RecordRow).Style = "Record"
                    RecordList(RecordRow).Duration = FormatDuration(_RecordStartTimeDuration)
                    RecordList(RecordRow).EndDateTime = GetCurrentDateTime(2)
                    ' VOX rows always update duration and channel, but every other field is
                    ' refreshed only from a non-empty reading, so a momentary blank value from the
                    ' scanner does not erase what was already captured.
                    If ScannerData1.Frequency <> "" Then
                        ' The frequency is stored with the DMR slot appended; FindRecordRow strips
                        ' it again with RemoveSlot before comparing.
                        RecordList(RecordRow).Frequency = ScannerData1.Frequency & ScannerData1.DMRSlot
                    End If

                    If ScannerData1.Tone <> "" Then
                        RecordList(RecordRow).Tone = ScannerData1.Tone
                    End If

                    If ScannerData1.TalkGroup <> "" Then
                        RecordList(RecordRow).TalkGroup = ScannerData1.TalkGroup
                    End If

                    Dim uidtemp34 As String = GetRecordUID()
                    If uidtemp34 <> "" Then
                        RecordList(RecordRow).UID = uidtemp34
                    End If

                    If ScannerData1.UID3 <> "" Then
                        RecordList(RecordRow).UIDNumber = ScannerData1.UID3
                    End If

                    RecordList(RecordRow).Channel = Getchan()

                    Dim ttaag As String = GetTextTag()

                    If ttaag <> "" Then
                        RecordList(RecordRow).SystemTextTag = ttaag
                    End If

                    If ScannerData1.GroupName <> "" Then
                        RecordList(RecordRow).GroupTextTag = ScannerData1.GroupName
                    End If

                    If ScannerData1.ChannelName <> "" Then
                        RecordList(RecordRow).ChannelTextTag = ScannerData1.ChannelName
                    End If

                    CheckMaxTime(RecordRow)

                ElseIf RecorderMode = 2 AndAlso
                       VOX_IsVOXLatched = False Then

                    RecordList(RecordRow).Style = "Record Blank"
                    ' Only the first blank tick stores the time, so a run of blank ticks is
                    ' measured from the moment the blank began.
                    If _tempTime = #12:00:00 AM# Then _tempTime = Now

                End If
            End If

        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Searchs for the next ROW to record on based upon changing frequency/tone/talkgroup to update duration and add a blank.
    ''' </summary>
    Private Function FindRecordRow(ByVal Path As String) As Integer
        ' Returns the index of an idle row in Path whose key matches the current reception, or -1.
        ' The key is the frequency or talkgroup from GetFreqTGID in modes 1 and 2 and "VOX" in
        ' mode 3. Any exception ends the scan, keeping the candidates found so far.
        If RecordList.Count = 0 Then Return -1

        Dim freqTGID As String = String.Empty
        Dim ReturnVal As Integer = -1
        Dim PossibleRows As New List(Of KeyValuePair(Of Long, Integer))

        Try
            If RecorderMode = 1 OrElse RecorderMode = 2 Then
                freqTGID = GetFreqTGID()
            ElseIf RecorderMode = 3 Then
                freqTGID = "VOX"
            End If

            For RecordRow As Integer = 0 To RecordList.Count - 1

                ' A candidate needs an empty style, the same folder, a readable end time and the
                ' extension of the current audio format; under Option Compare Text the Path = test
                ' ignores case.
                If RecordList(RecordRow).Style = String.Empty AndAlso
                   Path = RecordList(RecordRow).Path AndAlso
                   MyIsDate(RecordList(RecordRow).EndDateTime) AndAlso
                   ((AudioFormatREC = 1 AndAlso RecordList(RecordRow).Filename.ToUpper.EndsWith(".WAV")) OrElse
                    (AudioFormatREC = 2 AndAlso RecordList(RecordRow).Filename.ToUpper.EndsWith(".MP3"))) Then

                    ' VOX rows are recognized by the "VOX - " prefix GetFileName gives them. A key
                    ' containing a period counts as a frequency and anything else as a talkgroup;
                    ' with RecorderWaitForTone the tone must match as well.
                    If freqTGID.StartsWith("VOX") Then
                        If RecordList(RecordRow).Filename.StartsWith("VOX") Then
                            Dim x As String = RecordList(RecordRow).EndDateTime
                            If MyIsDate(x) Then PossibleRows.Add(New KeyValuePair(Of Long, Integer)(ConvertMonthDayOrder(x).Ticks, RecordRow))
                        End If

                    ElseIf freqTGID.Contains(".") Then

                        If Not RecorderWaitForTone Then
                            If RemoveSlot(RecordList(RecordRow).Frequency) = freqTGID Then
                                Dim x As String = RecordList(RecordRow).EndDateTime
                                If MyIsDate(x) Then PossibleRows.Add(New KeyValuePair(Of Long, Integer)(ConvertMonthDayOrder(x).Ticks, RecordRow))
                            End If
                        Else
                            If RemoveSlot(RecordList(RecordRow).Frequency) = freqTGID AndAlso
                               RecordList(RecordRow).Tone = ScannerData1.Tone Then

                                Dim x As String = RecordList(RecordRow).EndDateTime
                                If MyIsDate(x) Then PossibleRows.Add(New KeyValuePair(Of Long, Integer)(ConvertMonthDayOrder(x).Ticks, RecordRow))
                            End If
                        End If

                    Else
                        If RecordList(RecordRow).TalkGroup = freqTGID Then
                            Dim x As String = RecordList(RecordRow).EndDateTime
                            If MyIsDate(x) Then PossibleRows.Add(New KeyValuePair(Of Long, Integer)(ConvertMonthDayOrder(x).Ticks, RecordRow))
                        End If

                    End If
                End If
            Next
        Catch
            'Do nothing
        End Try

        ' Candidates are keyed by end-time ticks and sorted with ListKeyValuePair1, and the last
        ' entry after sorting is returned.
        If PossibleRows.Count > 0 Then
            PossibleRows.Sort(New ListKeyValuePair1)
            ReturnVal = PossibleRows.Item(PossibleRows.Count - 1).Value
        End If

        Return ReturnVal

    End Function

    ''' <summary>
    ''' Inserts one row in the table with proper sorting.
    ''' </summary>
    Private Function RecordAutoInserSort(ByVal FileName As String, ByVal Save As String, ByVal Channel As String, ByVal TalkGroup As String, ByVal Frequency As String, ByVal Tone As String, ByVal Duration As String, ByVal SystemTextTag As String, ByVal GroupTextTag As String, ByVal ChannelTextTag As String, ByVal EndDateTime As String, ByVal Notes As String, ByVal StartDateTime As String, ByVal UID As String, ByVal UIDNumber As String) As Integer
        ' Computes where a new row belongs under RecordList's current and previous sort without
        ' re-sorting the list. RecorderSortFlag1 is set while scanning and cleared on each exit
        ' inside the Try, and any exception yields 0.
        If Not RecordAutoSort Then
            Return 0
        Else
            If RecorderSortFlag2 Then Return 0
            If RecordList.SortName = String.Empty Then Return 0
        End If

        'This will find the row number for insert in the table with proper sorting.
        'SortName)  possible system sort types Filename, Save, TalkGroup, StartDateTime, Duration, EndDateTime
        'SortOrder)  possible system sort types 1=Desending and 0=Assending
        'PreviousSortName)  possible system sort types Filename, Save, TalkGroup, StartDateTime, Duration, EndDateTime 
        'PreviousSortOrder)  possible system sort types 1=Desending and 0=Assending
        'It uses the sort name and sort order and IF THE SORT NAME IS THE SAME it will use the previous sort and sort order

        Dim newstring As String = String.Empty
        Dim newNumber As Boolean
        Dim newDate As Boolean
        Dim existing As String = String.Empty
        Dim existingNumber As Boolean
        Dim existingDate As Boolean
        Dim compareresult As Integer

        Dim newstring2 As String = String.Empty
        Dim existing2 As String = String.Empty

        Dim myIndex As Integer

        RecorderSortFlag1 = True

        Try
            ' The new row's primary key is prepared just as each existing row's key is below, so
            ' both sides compare in the same form; numeric columns are flagged for Val comparison
            ' and date columns for date comparison.
            Select Case RecordList.SortName
                Case "Filename" : newstring = FileName
                Case "Save" : newstring = Save
                Case "Channel" : newstring = SortChannel(Channel) : newNumber = True
                Case "TalkGroup" : newstring = SortTalkGroup(TalkGroup) : newNumber = True
                Case "Frequency" : newstring = Frequency.Replace("/", String.Empty) : newNumber = True
                Case "Tone" : newstring = SortTone(Tone) : newNumber = True
                Case "Duration" : newstring = Duration
                Case "SystemTextTag" : newstring = SystemTextTag
                Case "GroupTextTag" : newstring = GroupTextTag
                Case "ChannelTextTag" : newstring = ChannelTextTag
                Case "StartDateTime" : newstring = StartDateTime : newDate = True
                Case "EndDateTime" : newstring = EndDateTime : newDate = True
                Case "Notes" : newstring = Notes

                Case "UID"
                    newstring = UID
                    If IsNumericStr(newstring) Then
                        newNumber = True
                    Else
                        newNumber = False
                    End If

                Case "UIDNumber" : newstring = UIDNumber : newNumber = True

            End Select

            ' The new row's secondary key uses existingNumber and existingDate as its numeric and
            ' date flags.
            Select Case RecordList.PreviousSortName
                Case "Filename" : newstring2 = FileName
                Case "Save" : newstring2 = Save
                Case "Channel" : newstring2 = SortChannel(Channel) : existingNumber = True
                Case "TalkGroup" : newstring2 = SortTalkGroup(TalkGroup) : existingNumber = True
                Case "Frequency" : newstring2 = Frequency.Replace("/", String.Empty) : existingNumber = True
                Case "Tone" : newstring2 = SortTone(Tone) : existingNumber = True
                Case "Duration" : newstring2 = Duration
                Case "SystemTextTag" : newstring2 = SystemTextTag
                Case "GroupTextTag" : newstring2 = GroupTextTag
                Case "ChannelTextTag" : newstring2 = ChannelTextTag
                Case "StartDateTime" : newstring2 = StartDateTime : existingDate = True
                Case "EndDateTime" : newstring2 = EndDateTime : existingDate = True
                Case "Notes" : newstring2 = Notes

                Case "UID"
                    newstring2 = UID
                    If IsNumericStr(newstring2) Then
                        existingNumber = True
                    Else
                        existingNumber = False
                    End If

                Case "UIDNumber" : newstring2 = UIDNumber : existingNumber = True

            End Select

            ' Rows are scanned from the bottom up, and the first row the new value should follow
            ' gives index row + 1; if none qualifies, myIndex keeps its default 0 and the row goes
            ' to the top. With ascending StartDateTime rows 10:00, 10:05 and 10:10 and a new
            ' 10:07, row 2 compares lower, row 1 higher, so the index is 2.
            For RecordRow As Integer = RecordList.Count - 1 To 0 Step -1
                existing = String.Empty
                compareresult = -1

                Select Case RecordList.SortName
                    Case "Filename" : existing = RecordList.Item(RecordRow).Filename
                    Case "Save" : existing = RecordList.Item(RecordRow).Save
                    Case "Channel" : existing = SortChannel(RecordList(RecordRow).Channel)
                    Case "TalkGroup" : existing = SortTalkGroup(RecordList(RecordRow).TalkGroup)
                    Case "Frequency" : existing = RecordList(RecordRow).Frequency.Replace("/", String.Empty)
                    Case "Tone" : existing = SortTone(RecordList(RecordRow).Tone)
                    Case "Duration" : existing = RecordList(RecordRow).Duration
                    Case "SystemTextTag" : existing = RecordList(RecordRow).SystemTextTag
                    Case "GroupTextTag" : existing = RecordList(RecordRow).GroupTextTag
                    Case "ChannelTextTag" : existing = RecordList(RecordRow).ChannelTextTag
                    Case "StartDateTime" : existing = RecordList(RecordRow).StartDateTime
                    Case "EndDateTime" : existing = RecordList(RecordRow).EndDateTime
                    Case "Notes" : existing = RecordList(RecordRow).Notes
                    Case "UID" : existing = RecordList.Item(RecordRow).UID
                    Case "UIDNumber" : existing = RecordList(RecordRow).UIDNumber
                End Select

                ' Numbers compare only when both sides pass IsNumberorPeriodStr and dates only
                ' when both parse; otherwise String.Compare is used, which Option Compare Text
                ' does not affect.
                If newNumber AndAlso IsNumberorPeriodStr(newstring) AndAlso IsNumberorPeriodStr(existing) Then
                    compareresult = Val(newstring).CompareTo(Val(existing))
                ElseIf newDate AndAlso MyIsDate(newstring) AndAlso MyIsDate(existing) Then
                    ' Adding 1 ms to the new date makes an equal time compare as later, so in
                    ' ascending order a tie places the new row after the existing one.
                    compareresult = Date.Compare(ConvertMonthDayOrder(newstring).AddMilliseconds(1), ConvertMonthDayOrder(existing))
                Else
                    compareresult = String.Compare(newstring, existing)
                End If

                ' SortOrder 1 is descending; flipping the sign lets the same > 0 test serve both
                ' directions.
                If RecordList.SortOrder = 1 Then
                    compareresult *= -1
                End If

                If compareresult > 0 Then
                    myIndex = RecordRow + 1
                    Exit For

                ElseIf compareresult = 0 Then

                    ' A tie on the primary key falls back to the previous sort column, and if that
                    ' also ties, the scan keeps moving up.
                    If RecordList.PreviousSortName <> String.Empty Then

                        existing2 = String.Empty
                        Dim compareresult2 As Integer = -1

                        Select Case RecordList.PreviousSortName
                            Case "Filename" : existing2 = RecordList.Item(RecordRow).Filename
                            Case "Save" : existing2 = RecordList.Item(RecordRow).Save
                            Case "Channel" : existing2 = SortChannel(RecordList(RecordRow).Channel)
                            Case "TalkGroup" : existing2 = SortTalkGroup(RecordList(RecordRow).TalkGroup)
                            Case "Frequency" : existing2 = RecordList(RecordRow).Frequency.Replace("/", String.Empty)
                            Case "Tone" : existing2 = SortTone(RecordList(RecordRow).Tone)
                            Case "Duration" : existing2 = RecordList(RecordRow).Duration
                            Case "SystemTextTag" : existing2 = RecordList(RecordRow).SystemTextTag
                            Case "GroupTextTag" : existing2 = RecordList(RecordRow).GroupTextTag
                            Case "ChannelTextTag" : existing2 = RecordList(RecordRow).ChannelTextTag
                            Case "StartDateTime" : existing2 = RecordList(RecordRow).StartDateTime
                            Case "EndDateTime" : existing2 = RecordList(RecordRow).EndDateTime
                            Case "Notes" : existing2 = RecordList(RecordRow).Notes
                            Case "UID" : existing2 = RecordList.Item(RecordRow).UID
                            Case "UIDNumber" : existing2 = RecordList(RecordRow).UIDNumber
                        End Select

                        If existingNumber AndAlso IsNumberorPeriodStr(newstring2) AndAlso IsNumberorPeriodStr(existing2) Then
                            compareresult2 = Val(newstring2).CompareTo(Val(existing2))
                        ElseIf existingDate AndAlso MyIsDate(newstring2) AndAlso MyIsDate(existing2) Then
                            compareresult2 = Date.Compare(ConvertMonthDayOrder(newstring2).AddMilliseconds(1), ConvertMonthDayOrder(existing2))
                        Else
                            compareresult2 = String.Compare(newstring2, existing2)
                        End If

                        If RecordList.PreviousSortOrder = 1 Then compareresult2 *= -1

                        If compareresult2 > 0 Then
                            myIndex = RecordRow + 1
                            Exit For
                        Else
                            'Continue if the secondary sort is the same
                        End If

                    End If

                Else
                    'Continue If results < 0 
                End If

            Next RecordRow

            RecorderSortFlag1 = False

            Return myIndex

        Catch
            RecorderSortFlag1 = False
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Ensures that a file with the same name is not overwritten. Renames to #2 if duplicate found.
    ''' </summary>
    Private Function RenameDuplicateFilename(ByVal Path As String, ByVal Filename As String) As String

        ' Returns Filename unchanged if that name is free; otherwise it inserts " #2", " #3" and
        ' so on before the last period until a name is free, so "Fire.wav" with Fire.wav and Fire
        ' #2.wav present gives "Fire #3.wav". An exception from the first check falls through to
        ' the numbering loop.
        Try
            If Not IO.File.Exists(Path & Filename) Then Return Filename

        Catch
            'Do nothing
        End Try

        Dim X As Integer = 2

        Dim NewFilename As String

        Do
            NewFilename = Filename.Insert(Filename.LastIndexOf("."), " #" & CStr(X))
            If Not IO.File.Exists(Path & NewFilename) Then
                Filename = NewFilename
                Exit Do
            End If
            X += 1
        Loop

        Return Filename

    End Function

    ''' <summary>
    ''' Creates the name for the file record.
    ''' </summary>
    Private Function GetFileName(ByVal StartDateTime As String, ByVal RecorderStartTime As DateTime) As String

        'The time on the file depends on formatting pre duration or post duration on recording

        Dim t As String = String.Empty

        ' Modes 1 and 2 name the file from the RecordCustomFormat formatters at the DateTime
        ' argument, and mode 3 from the text start time after "VOX - ".
        If RecorderMode = 1 OrElse RecorderMode = 2 Then

            t = GetFormatters(RecordCustomFormat, RecorderStartTime).Trim

            ' An empty format still yields a readable name rather than a bare extension.
            If t.Trim = String.Empty Then t = "No Custom Formatters Specified"

        ElseIf RecorderMode = 3 Then

            t = "VOX - " & StartDateTime

        End If

        ' Filtering runs before the extension is added, so the trailing-period removal cannot
        ' touch the extension's period.
        t = FilterFileNamesLegalCharactersOnly(t)

        If AudioFormatREC = 1 Then
            t &= ".wav"
        ElseIf AudioFormatREC = 2 Then
            t &= ".mp3"
        End If

        Return t

    End Function

    ''' <summary>
    ''' Check to see if greater than the Max Time and then set style.
    ''' </summary>
    Private Sub CheckMaxTime(ByVal int1 As Integer)
        ' RecordTime values such as "5 Minutes" or "1 Minute" become 300 or 60 seconds. "None" or
        ' any other text leaves maxtime at 0, which turns the check off, and text that CInt cannot
        ' convert throws and is swallowed, which also skips the check.
        Try
            Dim maxtime As Integer

            If RecordTime.Contains("None") Then
                maxtime = 0
            ElseIf RecordTime.Contains("Minute") Then
                maxtime = CInt(RecordTime.Replace("Minutes", String.Empty).Replace("Minute", String.Empty).Trim) * 60
            End If

            If maxtime > 0 AndAlso GetSecondsFromDuration(RecordList(int1).Duration) >= maxtime Then
                ' Modes 1 and 2 only raise the RecordReset flag, while mode 3 resets the VOX
                ' recorder directly.
                RecordList(int1).Style = "MaxTime"
                Select Case RecorderMode
                    Case 1, 2 : RecordReset = True
                    Case 3 : If RecorderVOX1 IsNot Nothing Then RecorderVOX1.Reset()
                End Select
            End If

        Catch
            'Do nothing'
        End Try

    End Sub

    ''' <summary>
    ''' Find the Channel
    ''' </summary>
    Private Function Getchan() As String
        Dim ChannelString As String = String.Empty

        ' Only scanner class 1 in manual scan reports a channel. A channel containing "-" gets the
        ' bank prefixed when one is known, so bank "3" with channel "12-1" gives "3-12-1"; every
        ' other case returns an empty string.
        If ScannerClass = 1 Then
            If RadioSpecific.RS_IsScanManual_A() Then

                ChannelString = ScannerData1.Channel
                If InStr(ChannelString, "-") > 0 Then
                    Dim BB As String = ScannerData1.Bank
                    If BB.Length > 0 Then
                        ChannelString = BB & "-" & ChannelString
                    End If
                End If

            End If
        ElseIf ScannerClass = 2 OrElse
            ScannerClass = 3 OrElse
            ScannerClass = 4 OrElse
            ScannerClass = 5 Then
            ChannelString = String.Empty
        End If

        Return ChannelString
    End Function

    Private Function FilterFolderLegalCharactersOnly(ByVal Path As String) As String
        Path = Path.Replace("/", "-")
        Path = RemoveFolderNonLegalCharactersOnly(Path).Trim

        ' Mid(Path, 1, 3) keeps the first three characters, such as a drive root "C:\", unchanged,
        ' while colons from the fourth character on become dashes, so "C:\Rec\10:00" becomes
        ' "C:\Rec\10-00".
        Path = Mid(Path, 1, 3) & Mid(Path, 4).Replace(":", "-")

        While Path.EndsWith(".")
            Path = Path.Remove(Path.Length - 1)
        End While

        If Not Path.EndsWith("\") Then Path &= "\"

        Return Path
    End Function

    Private Function FilterFileNamesLegalCharactersOnly(ByVal Path As String) As String
        ' Slashes and colons become dashes everywhere, because a file name has no drive part to
        ' keep.
        Path = Path.Replace("/", "-").Replace(":", "-")
        Path = RemoveFileNamesNonLegalCharactersOnly(Path).Trim

        While Path.EndsWith(".")
            Path = Path.Remove(Path.Length - 1)
        End While

        Return Path
    End Function

    ''' <summary>
    ''' Plays each selected grid row in turn and blocks until the list finishes or is cancelled,
    ''' while Application.DoEvents keeps the form responsive, so Selector calls for stop, pause and
    ''' skip arrive from inside these loops. Grid row i is read as RecordList(i).
    ''' </summary>
    Private Sub PlayRecording()

        Dim Path As String
        Dim Filename As String
        Dim i As Integer
        Dim SelectionExists As Boolean
        Dim PlayList As New List(Of String)
        _CancelallPlays = False

        Try
            ' Selected rows are collected from the bottom up, so the lowest selected row plays
            ' first.
            For i = fMain.DataGridView9.Rows.Count - 1 To 0 Step -1
                If fMain.DataGridView9.Rows(i).Selected Then
                    System.Windows.Forms.Application.DoEvents()
                    SelectionExists = True

                    If _CancelallPlays Then Exit Sub

                    Path = RecordList(i).Path

                    If Path <> String.Empty Then
                        Filename = RecordList(i).Filename
                        If Filename.Trim <> String.Empty Then
                            ' Only rows with an empty style, Last Activity or MaxTime are queued;
                            ' rows being recorded, played or marked missing are skipped.
                            If Not (RecordList(i).Style <> String.Empty AndAlso RecordList(i).Style <> "Last Activity") OrElse RecordList(i).Style = "MaxTime" Then
                                ' Each item packs path, file name, duration and start-time ticks
                                ' into one comma-separated string, with commas in the path and
                                ' name written as the literal text Chr(44) and restored before
                                ' playing.
                                PlayList.Add(Path.Replace(",", "Chr(44)") & "," & Filename.Replace(",", "Chr(44)") & "," & RecordList(i).Duration & "," & ConvertMonthDayOrder(RecordList(i).StartDateTime).Ticks)
                            End If
                        End If
                    End If
                End If
            Next

            Dim splitstr() As String

            For Each playitem In PlayList

                Dim prevstyle As String = String.Empty

                splitstr = playitem.Split(","c)
                ' The row is looked up again by its start ticks because DoEvents during earlier
                ' items lets the list change and shift indices.
                i = RecordFindStartDateTime(splitstr(3))

                If i > -1 Then
                    prevstyle = RecordList(i).Style
                End If

                RecordChangeStyle({"Playback"}, String.Empty)

                If i > -1 Then
                    RecordList(i).Style = "Playback"
                End If

                System.Windows.Forms.Application.DoEvents()

                If _CancelallPlays Then
                    RecordChangeStyle({"Playback"}, String.Empty)
                    If i > -1 Then
                        fMain.DataGridView9.Rows(i).Selected = True
                    End If
                    If i > -1 AndAlso prevstyle <> String.Empty Then RecordList.Item(i).Style = prevstyle
                    Exit Sub
                End If

                ' Cleared before Play; Play, TimerPlayEvent or a skip from Selector sets it to end
                ' this item.
                _FinishPlay = False
                Play(splitstr(0).Replace("Chr(44)", ","), splitstr(1).Replace("Chr(44)", ","), splitstr(2))

                If i > -1 Then
                    fMain.DataGridView9.Rows(i).Selected = False
                End If

                ' Pumps messages until the current file finishes or StopPlay(True) cancels the
                ' playlist; on cancel the row's selection and previous style are restored before
                ' leaving.
                Do
                    System.Windows.Forms.Application.DoEvents()
                    If _CancelallPlays Then
                        RecordChangeStyle({"Playback"}, String.Empty)
                        i = RecordFindStartDateTime(splitstr(3))
                        If i > -1 AndAlso fMain.DataGridView9.Rows.Count > 0 Then
                            fMain.DataGridView9.Rows(i).Selected = True
                        End If
                        If i > -1 AndAlso prevstyle <> String.Empty Then RecordList.Item(i).Style = prevstyle
                        Exit Sub
                    End If
                Loop Until _FinishPlay = True
                RecordChangeStyle({"Playback"}, String.Empty)
                i = RecordFindStartDateTime(splitstr(3))
                If i > -1 Then fMain.DataGridView9.Rows(i).Selected = True
                If i > -1 AndAlso prevstyle <> String.Empty Then RecordList.Item(i).Style = prevstyle

            Next

            ' After the last item this resets the player controls, closes play1 and sets the
            ' cancel flag.
            StopPlay(True)

        Catch
            RecordChangeStyle({"Playback"}, String.Empty)
            StopPlay(True)
        End Try

        fMain.Label145.Text = CStr(fMain.DataGridView9.SelectedRows.Count)

        If SelectionExists = False Then
            Message(Nothing, "Select At Least One Row", False)
        End If
    End Sub

    ''' <summary>
    ''' Opens fname in path as MCI alias play1 with the mpegvideo type, reads its length, fills the
    ''' now-playing labels and track bar, starts the position timer and plays. Any MCI failure marks
    ''' the item finished and resets the player so PlayRecording moves on.
    ''' </summary>
    Private Sub Play(ByVal path As String, ByVal fname As String, ByVal duration As String)

        Try

            ' Closing play1 first frees the alias so it can be opened again for the new file.
            Native.mciSendString("close play1", Nothing, 0, IntPtr.Zero)

            _RetVal = Native.mciSendString("open """ & path & fname & """ Type mpegvideo alias play1", Nothing, 0, IntPtr.Zero)

            If _RetVal <> 0 Then
                MCIErrorMsg(_RetVal, 7)
                _FinishPlay = True
                StopPlay(False)
                Exit Sub
            End If

            _RetVal = Native.mciSendString("status play1 length", _RS, 128, IntPtr.Zero)

            ' A failed query or a zero length ends the item before anything is played.
            If _RetVal <> 0 OrElse Val(_RS) = 0 Then
                _FinishPlay = True
                StopPlay(False)
                Exit Sub
            End If

            _Length = CInt(Val(_RS))

            Dim originalstr As String = "Playing:  " & fname
            Dim newstr As String
            Dim tempWidth As Single
            Dim i As Integer

            newstr = String.Empty

            ' Finds the longest prefix of "Playing:  " plus the name that fits Label6's width and
            ' puts the rest in Label7, so a long name continues on the second label. If no prefix
            ' fits, the loop ends with i at 0, Label6 gets the first character and Label7 the
            ' whole text.
            Using graph As Drawing.Graphics = fMain.Label6.CreateGraphics
                For i = originalstr.Length To 1 Step -1
                    newstr = Mid(originalstr, 1, i)
                    tempWidth = graph.MeasureString(Mid(newstr, 1, i), fMain.Label6.Font).Width
                    If tempWidth < fMain.Label6.Width Then
                        Exit For
                    End If
                Next i
            End Using

            fMain.Label6.Text = newstr
            fMain.Label7.Text = Mid(originalstr, i + 1)
            fMain.Label27.Text = "Length: " & duration
            ' The track bar spans 0 to the reported length in the same units as status position,
            ' so TimerPlayEvent can set its value straight from the position reply.
            fMain.TrackBar3.Maximum = _Length
            fMain.TrackBar3.UnLocked = True

            _TimerPlay.Start()

            _RetVal = Native.mciSendString("play play1", Nothing, 0, IntPtr.Zero)

            If _RetVal <> 0 Then
                MCIErrorMsg(_RetVal, 8)
                _FinishPlay = True
                StopPlay(False)
                Exit Sub
            End If

        Catch ex As Exception
            'Do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Moves the track bar to the current position and signals the end of the file. The reply
    ''' buffer is blanked first so the poll loop runs at least once, waiting in 20 ms steps until a
    ''' non-zero position arrives or MCI reports an error.
    ''' </summary>
    Private Sub TimerPlayEvent(ByVal source As Object, ByVal e As EventArgs)
        If _Playmode = "paused" Then Exit Sub

        _RS = Space(128)

        Try
            Do Until Val(_RS) <> 0
                Threading.Thread.Sleep(20)
                System.Windows.Forms.Application.DoEvents()
                _RetVal = Native.mciSendString("status play1 position", _RS, 128, IntPtr.Zero)
                If _RetVal <> 0 Then
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            'Do nothing
        End Try

        ' The item counts as finished when the query failed, the position stayed zero or the
        ' position reached _Length; PlayRecording then sees _FinishPlay and moves on.
        If _RetVal <> 0 OrElse Val(_RS) = 0 OrElse
            _Length <= Val(_RS) Then
            _FinishPlay = True
            Exit Sub
        End If
        fMain.TrackBar3.Value = CInt(Val(_RS))
    End Sub

    ''' <summary>
    ''' Stops the position timer, closes play1 and resets the labels, track bar and three player
    ''' check boxes. With all True it also sets _CancelallPlays, which makes a running PlayRecording
    ''' leave at its next check; with False only the current item ends.
    ''' </summary>
    Private Sub StopPlay(ByVal all As Boolean)

        _TimerPlay.Stop()

        If all Then _CancelallPlays = True

        Try
            Native.mciSendString("close play1", Nothing, 0, IntPtr.Zero)
        Catch ex As Exception
            'Do nothing
        End Try

        fMain.Label6.Text = "Playing:"
        fMain.Label7.Text = String.Empty
        fMain.Label27.Text = "Length:"
        fMain.TrackBar3.Value = 0
        fMain.TrackBar3.UnLocked = False
        fMain.RecorderCheckBox103.Checked = False
        fMain.RecorderCheckBox104.Checked = False
        fMain.RecorderCheckBox105.Checked = False

    End Sub

    ''' <summary>
    ''' Asks MCI for the mode of the given alias and returns the reply up to its first null
    ''' character. If anything throws, the function's return variable stays Nothing, which VB's =
    ''' operator treats as equal to String.Empty, so Selector reads that as nothing loaded.
    ''' </summary>
    Private Function MCIMode(ByVal str1 As String) As String
        Try
            Dim TempI As Integer
            Native.mciSendString("status " & str1 & " mode", _RS, 128, IntPtr.Zero)
            TempI = InStr(_RS, Chr(0))
            MCIMode = Left(_RS, TempI - 1)
        Catch
            'Do nothing
        End Try

        Return MCIMode
    End Function

    Private Sub MCIErrorMsg(ByVal retval As Integer, ByVal type As Integer)
    End Sub

    ''' <summary>
    ''' Entry point for the player buttons: 1 toggles play and stop, 2 stops, 3 toggles pause, 4
    ''' skips to the next item. The MCI mode is read before acting and again afterwards so _Playmode
    ''' matches the device.
    ''' </summary>
    Public Sub Selector(ByVal Type As Integer)
        ' With no wave output device nothing can play, so the request is refused up front.
        If Native.waveOutGetNumDevs() = 0 Then
            Message(Nothing, "Audio Playback Device Not Found", False)
            Exit Sub
        End If

        _Playmode = MCIMode("play1")

        Try
            Select Case Type
                Case 1 '       Play or Stop Button

                    If _Playmode = "stopped" OrElse _Playmode = String.Empty Then

                        fMain.RecorderCheckBox103.Checked = True
                        fMain.RecorderCheckBox104.Checked = False
                        fMain.RecorderCheckBox105.Checked = False

                        fMain.TrackBar3.Focus()

                        ' PlayRecording only returns once the whole playlist has finished or been
                        ' cancelled, so the check box and focus changes after it run only then.
                        PlayRecording()

                        fMain.RecorderCheckBox103.Checked = False

                        fMain.DataGridView9.Focus()

                    ElseIf _Playmode = "playing" Then

                        StopPlay(True)

                    ElseIf _Playmode = "paused" Then

                        fMain.RecorderCheckBox103.Checked = True
                        fMain.RecorderCheckBox104.Checked = False
                        fMain.RecorderCheckBox105.Checked = False

                        Native.mciSendString("resume play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar3.Focus()

                    End If

                Case 2 'Stop

                    StopPlay(True)

                Case 3 'Pause

                    If _Playmode = String.Empty Then
                        'Not loaded.

                    ElseIf _Playmode = "playing" Then
                        fMain.RecorderCheckBox103.Checked = False
                        fMain.RecorderCheckBox104.Checked = False
                        fMain.RecorderCheckBox105.Checked = True

                        Native.mciSendString("pause play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar3.Focus()

                    ElseIf _Playmode = "paused" Then
                        fMain.RecorderCheckBox103.Checked = True
                        fMain.RecorderCheckBox104.Checked = False
                        fMain.RecorderCheckBox105.Checked = False

                        Native.mciSendString("resume play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar3.Focus()

                    End If

                Case 4 'Skip Forward

                    If _Playmode = String.Empty Then
                        'Not loaded.

                    ElseIf _Playmode = "stopped" Then
                        'Not playing.

                    ElseIf _Playmode = "playing" Then
                        ' Skip sets _FinishPlay so PlayRecording's wait loop moves to the next
                        ' item, which closes and reopens play1; resume also brings a paused item
                        ' out of pause first.
                        _FinishPlay = True
                        Native.mciSendString("resume play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar3.Focus()
                    ElseIf _Playmode = "paused" Then
                        fMain.RecorderCheckBox103.Checked = True
                        fMain.RecorderCheckBox104.Checked = False
                        fMain.RecorderCheckBox105.Checked = False

                        _FinishPlay = True
                        Native.mciSendString("resume play1", Nothing, 0, IntPtr.Zero)
                        fMain.TrackBar3.Focus()
                    End If

            End Select
        Catch
            'Do nothing
        End Try

        _Playmode = MCIMode("play1")

    End Sub

    ''' <summary>
    ''' Finds the first row whose start time, converted to ticks, equals the ticks text from a
    ''' playlist item, compared as Double after CDbl; it returns -1 when nothing matches or parsing
    ''' fails.
    ''' </summary>
    Private Function RecordFindStartDateTime(ByVal Ticks As String) As Integer
        If RecordList.Count = 0 Then Return -1

        Try
            For RecordRow As Integer = 0 To RecordList.Count - 1
                If ConvertMonthDayOrder(RecordList(RecordRow).StartDateTime).Ticks = CDbl(Ticks) Then Return RecordRow
            Next

        Catch
            'Do nothing
        End Try
        Return -1
    End Function

    ''' <summary>
    ''' Handles release of the track bar by seeking play1 to the chosen position and playing from
    ''' there, restarting the position timer that TrackBarDown stopped; a paused item resumes, so
    ''' the play check box is set to match.
    ''' </summary>
    Public Sub TrackBarUp()
        If _Playmode = "paused" Then
            fMain.RecorderCheckBox103.Checked = True
            fMain.RecorderCheckBox104.Checked = False
            fMain.RecorderCheckBox105.Checked = False
        End If

        _TimerPlay.Start()
        Try
            Native.mciSendString("seek play1 to " & CStr(fMain.TrackBar3.Value), Nothing, 0, IntPtr.Zero)
            Native.mciSendString("play play1", Nothing, 0, IntPtr.Zero)
        Catch
            'Do nothing
        End Try

        _Playmode = MCIMode("play1")
    End Sub

    ''' <summary>
    ''' Stops the position timer and pauses playback while the user drags, so TimerPlayEvent does
    ''' not move the thumb under the mouse.
    ''' </summary>
    Public Sub TrackBarDown()
        _TimerPlay.Stop()

        Try
            Native.mciSendString("pause play1", Nothing, 0, IntPtr.Zero)
        Catch
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Detects when a file was deleted in the File Explorer
    ''' </summary>
    Private Sub RecordingsFileChanged(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)

        Select Case e.ChangeType

            Case IO.WatcherChangeTypes.Deleted
                Try
                    For i2 As Integer = 0 To RecordList.Count - 1

                        ' The For bound is read once, so this check covers the list shrinking
                        ' during the scan.
                        If i2 < RecordList.Count Then

                            ' Both sides have doubled backslashes collapsed and compare without
                            ' case under Option Compare Text; every matching row is marked, so
                            ' several rows pointing at one file all become FileMissing.
                            If (RecordList(i2).Path & RecordList(i2).Filename).Replace("\\", "\") = e.FullPath.Replace("\\", "\") Then
                                RecordList(i2).Style = "FileMissing"
                            End If
                        End If
                    Next
                Catch
                    'Do nothing
                End Try

        End Select

    End Sub

#Region " IDisposable TIMERS"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The timers are unhooked and disposed first so no tick runs during teardown. Any
        ' recording and playback is then closed, every MCI device shut and the watcher released;
        ' calls after the first do nothing.
        If Not Me.disposedValue Then
            If disposing Then

                RemoveHandler _TimerRecord.Elapsed, AddressOf TimerRecordEvent
                RemoveHandler _TimerPlay.Tick, AddressOf TimerPlayEvent
                _TimerRecord.Dispose()
                _TimerPlay.Dispose()
                StopRecordLogging(6)
                StopPlay(True)

                ' On Error Resume Next
                Native.mciSendString("close all", Nothing, 0, IntPtr.Zero)

                If fwatcherRecordings IsNot Nothing Then
                    RemoveHandler fwatcherRecordings.Deleted, AddressOf RecordingsFileChanged
                    fwatcherRecordings.Dispose()
                End If

            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable "
    ' This code added by Visual Basic.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region
End Class
