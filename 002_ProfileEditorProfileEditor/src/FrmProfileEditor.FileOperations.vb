' Loads and saves the editor's own settings and the current scanner profile, and keeps the
' recent-profiles menu. ReadConfig and WriteConfig round-trip a "[KEY]=value" text file under
' ProgramDataFilesPath. That file holds the window bounds, the opening tab, the scanner model, the
' file paths, the profile name and up to five recent profiles. The shared lists PfList, DlList,
' DisList and FlList are filled from profile.cfg, f_list.cfg and discvery.cfg in the profile
' folder and from DBFile_C. PfList, DisList and FlList are written back under a fixed
' TargetModel/FormatVersion header, and a file is skipped when the hash of the new lines matches
' it. Creating or opening a profile, and the scanner read and write commands, first offer to save
' a modified profile; creating or opening then pushes the profile path onto the MRU list.
Option Explicit On
Option Strict On
Imports System.Text

Partial Public Class FrmProfileEditor
    Inherits BaseForm

#Region "File Operations"

    ''' <summary>
    ''' Centers a 1280x920 window on the primary screen. On a 1920x1080 screen this gives left 320
    ''' and top 80. On a screen smaller than the window the offsets go negative.
    ''' </summary>
    Private Function DefaultProgramBounds() As Rectangle
        Dim wLeft As Integer = CInt((Screen.PrimaryScreen.Bounds.Width - 1280) / 2)
        Dim wTop As Integer = CInt((Screen.PrimaryScreen.Bounds.Height - 920) / 2)
        Return New Rectangle(wLeft, wTop, 1280, 920)
    End Function

    ''' <summary>
    ''' Defaults are set before the file is checked, so a missing file, or one without some keys,
    ''' still leaves usable values. On Error Resume Next skips any statement that throws, such as a
    ''' failed Enum.Parse or CInt, and carries on with the next one, so a bad line leaves the
    ''' earlier value in place.
    ''' </summary>
    Private Sub ReadConfig()

    On Error Resume Next

        Bounds = DefaultProgramBounds()

        _RadioType = RadioType.BCD536HP
        DBFile_C = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\BCDx36HP\FavoriteLists\f_list.cfg"
        ProfileFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\BCDx36HP\profile\"
        ProfileName = "preset"

        If System.IO.File.Exists(ProgramDataFilesPath & "Profile Editor.cfg") = False Then
            Return
        End If

        Dim wLineLen As Integer
        Dim wValues As String
        Dim wArrVal() As String

        Dim wLines() As String = System.IO.File.ReadAllLines(ProgramDataFilesPath & "Profile Editor.cfg")
        For Each wLine As String In wLines
            ' InStr is 1-based. For "[BOUNDS]=10,20,1280,920" it returns 8, the value is Mid from
            ' 10 ("10,20,1280,920"), and the key is Mid(2, 6) = "BOUNDS". A line whose "]=" starts
            ' at position 1 or is missing gives 0 or 1 and is ignored.
            wLineLen = InStr(wLine, "]=")
            If wLineLen > 1 Then
                wValues = Mid(wLine, wLineLen + 2)
                Select Case Mid(wLine, 2, wLineLen - 2).Trim
                    Case "BOUNDS"
                        If wValues <> String.Empty Then
                            If InStr(wValues, ",") > 0 Then
                                wArrVal = wValues.Split(","c)
                                If wArrVal.Length = 4 Then
                                    If IsNumeric(wArrVal(0)) AndAlso
                                        IsNumeric(wArrVal(1)) AndAlso
                                        IsNumeric(wArrVal(2)) AndAlso
                                        IsNumeric(wArrVal(3)) Then
                                        Dim wBounds As Rectangle = Screen.PrimaryScreen.WorkingArea
                                        ' Saved bounds are used only if the point 200 pixels right
                                        ' of and below the saved top-left corner lies inside the
                                        ' primary working area. Otherwise the centered default
                                        ' stays. For example, X = -300 gives -100, which is left
                                        ' of a working area starting at 0, so the default is kept.
                                        If CInt(wArrVal(0)) + 200 < wBounds.Left Then
                                        ElseIf CInt(wArrVal(0)) + 200 > wBounds.Right Then
                                        ElseIf CInt(wArrVal(1)) + 200 < wBounds.Top Then
                                        ElseIf CInt(wArrVal(1)) + 200 > wBounds.Bottom Then
                                        Else
                                            Bounds = New Rectangle(CInt(wArrVal(0)), CInt(wArrVal(1)), CInt(wArrVal(2)), CInt(wArrVal(3)))
                                        End If
                                    End If
                                End If
                            End If

                        End If

                    Case "OPENING TAB"
                        OpeningTab = wValues

                    Case "SCANNER TYPE"
                        If wValues <> String.Empty Then
                            If wValues <> "NONE" OrElse wValues <> "None" Then
                                ' "NONE" is rewritten to "None" so the text matches the enum
                                ' member's casing. The Select below then resets both paths to that
                                ' model's folders under My Documents.
                                _RadioType = CType([Enum].Parse(GetType(RadioType), wValues.Replace("NONE", "None")), RadioType)
                                Select Case _RadioType
                                    Case RadioType.BCD536HP, RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200
                                        DBFile_C = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\BCDx36HP\FavoriteLists\f_list.cfg"
                                        ProfileFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\BCDx36HP\profile\"
                                    Case RadioType.SDS200E, RadioType.SDS100E
                                        DBFile_C = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\SDS Sentinel\FavoriteLists\f_list.cfg"
                                        ProfileFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\SDS Sentinel\profile\"
                                    Case RadioType.UBCD3600XLT
                                        DBFile_C = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\UBCD3600XLT\FavoriteLists\f_list.cfg"
                                        ProfileFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\UBCD3600XLT\profile\"
                                    Case RadioType.UBCD436PT, RadioType.UBCD536PT
                                        DBFile_C = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\UBCDx36\FavoriteLists\f_list.cfg"
                                        ProfileFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\UBCDx36\profile\"
                                    Case RadioType.USDS100
                                        DBFile_C = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\USDS Sentinel\FavoriteLists\f_list.cfg"
                                        ProfileFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Uniden\USDS Sentinel\profile\"
                                End Select

                            End If
                        End If

                    ' Lines are handled in file order, so an explicit database file or profile
                    ' folder overrides the model-derived paths only when it comes after SCANNER
                    ' TYPE. WriteConfig writes them in that order.
                    Case "DATABASE C FILE NAME"
                        If wValues <> String.Empty Then
                            DBFile_C = wValues
                        End If

                    Case "PROFILE FOLDER"
                        If wValues <> String.Empty Then
                            ProfileFolder = wValues
                        End If

                    Case "PROFILE NAME"
                        If wValues <> String.Empty Then
                            ProfileName = wValues
                        End If

                    ' MRU entries are appended in the order they appear in the file. MRUList is
                    ' not cleared here, so anything already in it stays ahead of them.
                    Case "PE_MRU 1"
                        If wValues <> String.Empty Then
                            MRUList.Add(wValues)
                        End If

                    Case "PE_MRU 2"
                        If wValues <> String.Empty Then
                            MRUList.Add(wValues)
                        End If

                    Case "PE_MRU 3"
                        If wValues <> String.Empty Then
                            MRUList.Add(wValues)
                        End If

                    Case "PE_MRU 4"
                        If wValues <> String.Empty Then
                            MRUList.Add(wValues)
                        End If

                    Case "PE_MRU 5"
                        If wValues <> String.Empty Then
                            MRUList.Add(wValues)
                        End If

                End Select

            End If
        Next
 
    End Sub

    ''' <summary>
    ''' Writes every key that ReadConfig parses, plus DARK MODE, in an order where SCANNER TYPE
    ''' precedes the explicit paths. The file is replaced whole, in UTF-16 (Encoding.Unicode).
    ''' </summary>
    Private Sub WriteConfig()
        Dim wData As New StringBuilder
        wData.AppendLine("[BOUNDS]=" & Me.Bounds.X & "," & Me.Bounds.Y & "," & Me.Bounds.Width & "," & Me.Bounds.Height)
        ' The tab is saved by its caption text, not its index.
        wData.AppendLine("[OPENING TAB]=" & tabControl1.SelectedTab.Text)
        wData.AppendLine("[SCANNER TYPE]=" & _RadioType.ToString)
        wData.AppendLine("[DATABASE C FILE NAME]=" & DBFile_C)
        wData.AppendLine("[PROFILE FOLDER]=" & ProfileFolder)
        wData.AppendLine("[PROFILE NAME]=" & ProfileName)
        wData.AppendLine("[DARK MODE]=" & DarkModeMode)

        For wCount As Integer = 0 To MRUList.Count - 1
            ' Numbering is 1-based to match the PE_MRU 1 to PE_MRU 5 keys that ReadConfig accepts.
            wData.AppendLine("[PE_MRU " & wCount + 1 & "]=" & MRUList(wCount))
        Next

        System.IO.File.WriteAllText(ProgramDataFilesPath & "Profile Editor.cfg", wData.ToString, Encoding.Unicode)
    End Sub

    ''' <summary>
    ''' Yes saves the profile and favorites before going on, No discards the changes, and Cancel
    ''' stops. After the name dialog returns OK, the current ProfileFolder and ProfileName decide
    ''' where the new profile goes.
    ''' </summary>
    Public Sub CreateNewProfile()
        'Ask to save existing profile
        If ProfileModified Then
            Dim wSaveDR As DialogResult = MyMessageBox.Show(Me, "Save changes to " & ProfileName, "Profile Editor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case wSaveDR
                Case DialogResult.Yes
                    WriteProfileFiles()
                    WriteFavListsFile()
                Case DialogResult.No
                Case DialogResult.Cancel
                    Return
            End Select
        End If
        Dim wDongPromt As New FrmProfileName
        Dim wDR As DialogResult = wDongPromt.ShowDialog()
        If wDR = DialogResult.OK Then
            Try
                'Create new profile
                System.IO.Directory.CreateDirectory(ProfileFolder & "\" & ProfileName)
                ' A new profile is only the default profile lines. Discovery and favorites files
                ' are not created here. Any I/O failure is shown together with the target path,
                ' and the state is left as it was at that point.
                PfList.Clear()
                For Each wLine In DefaultProfileList
                    PfList.Add(wLine)
                Next
                System.IO.File.WriteAllLines(ProfileFolder & ProfileName & "\profile.cfg", PfList.ToArray)

                ProfileModified = False
                SetControls()
                UpdateCaption()
                AddToMRU()
            Catch ex As Exception
                Message(Me, ex.Message & vbCr & vbCr & ProfileFolder & ProfileName)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Builds the profile in layers. It resets the controls, starts from DefaultProfileList, and
    ''' then applies the user's profile.cfg on top.
    ''' </summary>
    Private Sub ReadProfileFiles()
        Try
            'Read profile file
            'Default file
            InitControls()

            Dim wProfile As New List(Of String)
            For Each wCfgLine In DefaultProfileList
                wProfile.Add(wCfgLine)
            Next
            Dim wLines() As String
            'User file
            If System.IO.File.Exists(ProfileFolder & ProfileName & "\profile.cfg") Then
                wLines = System.IO.File.ReadAllLines(ProfileFolder & ProfileName & "\profile.cfg")
                For Each wCfgLine As String In wLines
                    ' Lines with these three keys are appended as extra lines instead of being
                    ' passed to FindandReplaceInDefault with the working list.
                    If wCfgLine.StartsWith("InterestingLocation" & vbTab) OrElse
                        wCfgLine.StartsWith("AvoidFreqs" & vbTab) OrElse
                        wCfgLine.StartsWith("IfxFreqs" & vbTab) Then
                        wProfile.Add(wCfgLine)
                    Else
                        FindandReplaceInDefault(wCfgLine, wProfile)
                    End If
                Next
            End If

            PfList.Clear()
            For Each wLine In wProfile
                PfList.Add(wLine)
            Next

            ' A missing f_list.cfg or discvery.cfg leaves its list empty rather than keeping the
            ' previous profile's entries.
            DlList.Clear()
            If System.IO.File.Exists(ProfileFolder & ProfileName & "\f_list.cfg") Then
                wLines = System.IO.File.ReadAllLines(ProfileFolder & ProfileName & "\f_list.cfg")
                For Each wCfgLine As String In wLines
                    DlList.Add(wCfgLine)
                Next
            End If

            DisList.Clear()
            If System.IO.File.Exists(ProfileFolder & ProfileName & "\discvery.cfg") Then
                wLines = System.IO.File.ReadAllLines(ProfileFolder & ProfileName & "\discvery.cfg")
                For Each wCfgLine As String In wLines
                    DisList.Add(wCfgLine)
                Next
            End If
            ProfileModified = False
            UpdateCaption()
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The favorites list is read from DBFile_C, outside the profile folder. A missing file leaves
    ''' FlList empty.
    ''' </summary>
    Private Sub ReadFavListsFile()
        'fl file
        FlList.Clear()
        If System.IO.File.Exists(DBFile_C) Then
            Dim wLines() As String = System.IO.File.ReadAllLines(DBFile_C)
            For Each wCfgLine As String In wLines
                FlList.Add(wCfgLine)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The profile directory is created if needed. An access-denied error is shown, and the method
    ''' returns without writing anything. Any other failure is caught by the outer handler and shown
    ''' in full.
    ''' </summary>
    Private Sub WriteProfileFiles()

        Try
            'create dir if does not exist
            Try
                If System.IO.Directory.Exists(ProfileFolder & ProfileName) = False Then
                    System.IO.Directory.CreateDirectory(ProfileFolder & ProfileName)
                End If
            Catch ex As UnauthorizedAccessException
                Message(Me, ex.Message)
                Return
            End Try

            Dim wPfList As New List(Of String)
            'Set the tab on default
            Dim wTab As TabPage = tabControl1.SelectedTab
            tabControl1.Visible = False
            tabControl1.SelectedIndex = 0
            tabControl1.SelectedTab = wTab
            tabControl1.Visible = True

            'Scanner List
            wPfList.Clear()
            ' A fixed header is written first. Any TargetModel or FormatVersion lines already in
            ' the list are dropped, so the header appears exactly once.
            wPfList.Add("TargetModel" & vbTab & "BCDx36HP")
            wPfList.Add("FormatVersion" & vbTab & "1.00")
            For Each wCfgLine In PfList
                If wCfgLine.StartsWith("TargetModel") OrElse wCfgLine.StartsWith("FormatVersion") Then
                Else
                    wPfList.Add(wCfgLine)
                End If
            Next

            ' The write happens only when the hashes differ. A missing file hashes to 0, so it
            ' gets written unless the list's hash is also 0.
            If GetHashCodeFile(ProfileFolder & ProfileName & "\profile.cfg") = GetHashCodeList(wPfList) Then
            Else
                d("PROFILE WRITE")
                System.IO.File.WriteAllLines(ProfileFolder & ProfileName & "\profile.cfg", wPfList.ToArray)
            End If

            ' Commits any cell still in edit mode and runs the grid's leave handler before DisList
            ' is written out.
            DGV_Discovery.EndEdit()
            DGV_Discovery.Me_CellLeave(Nothing, Nothing)

            'Discovery
            wPfList.Clear()
            wPfList.Add("TargetModel" & vbTab & "BCDx36HP")
            wPfList.Add("FormatVersion" & vbTab & "1.00")
            For Each wCfgLine In DisList
                If wCfgLine.StartsWith("TargetModel") OrElse wCfgLine.StartsWith("FormatVersion") Then
                Else
                    wPfList.Add(wCfgLine)
                End If
            Next

            If GetHashCodeFile(ProfileFolder & ProfileName & "\discvery.cfg") = GetHashCodeList(wPfList) Then
            Else
                d("DISCOVERY WRITE")
                System.IO.File.WriteAllLines(ProfileFolder & ProfileName & "\discvery.cfg", wPfList.ToArray)
            End If

            ProfileModified = False
            UpdateCaption()

        Catch ex As Exception
            Message(Me, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Never creates the favorites file. If DBFile_C does not already exist, nothing is written.
    ''' </summary>
    Private Sub WriteFavListsFile()

        If System.IO.File.Exists(DBFile_C) = False Then
            Return
        End If

        Dim wPfList As New List(Of String)

        'Favorite List
        wPfList.Clear()
        wPfList.Add("TargetModel" & vbTab & "BCDx36HP")
        wPfList.Add("FormatVersion" & vbTab & "1.00")
        For Each wCfgLine In FlList
            If wCfgLine.StartsWith("TargetModel") OrElse wCfgLine.StartsWith("FormatVersion") Then
            Else
                wPfList.Add(wCfgLine)
            End If
        Next

        ' Uses the same header rule and hash comparison as the profile files. A write error is
        ' shown with the file path instead of being thrown.
        If GetHashCodeFile(DBFile_C) = GetHashCodeList(wPfList) Then
        Else
            d("FL WRITE")
            Try
                System.IO.File.WriteAllLines(DBFile_C, wPfList.ToArray)
            Catch ex As Exception
                Message(Me, ex.Message & vbCr & vbCr & DBFile_C)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reads the file into a list so that it is hashed the same way as the in-memory list it is
    ''' compared with. A missing file returns 0.
    ''' </summary>
    Private Function GetHashCodeFile(ByVal Path As String) As Long
        If System.IO.File.Exists(Path) Then
            Dim wLines() As String = System.IO.File.ReadAllLines(Path)
            Dim wCfgFile As New List(Of String)
            For Each wCfgLine In wLines
                wCfgFile.Add(wCfgLine)
            Next
            Return GetHashCodeList(wCfgFile)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Keeps the list unique, most recent first, and capped at five. For example, a full list of
    ''' five gets the new path inserted at index 0, making six, and the loop removes index 5. A path
    ''' already in the list is moved to the front rather than duplicated.
    ''' </summary>
    Private Sub AddToMRU()
        If MRUList.Contains(ProfileFolder & ProfileName) Then MRUList.Remove(ProfileFolder & ProfileName)
        MRUList.Insert(0, ProfileFolder & ProfileName)
        For wCount As Integer = MRUList.Count - 1 To 5 Step -1
            MRUList.RemoveAt(wCount)
        Next
        SetMRUMenu()
    End Sub
    ''' <summary>
    ''' All five items are hidden and cleared before the list is applied, so shorter lists leave no
    ''' stale entries. Entries past index 4 have no menu item and are ignored.
    ''' </summary>
    Private Sub SetMRUMenu()
        On Error Resume Next

        MruToolStripMenuItem1.Visible = False
        MruToolStripMenuItem1.Tag = String.Empty

        MruToolStripMenuItem2.Visible = False
        MruToolStripMenuItem2.Tag = String.Empty

        MruToolStripMenuItem3.Visible = False
        MruToolStripMenuItem3.Tag = String.Empty

        MruToolStripMenuItem4.Visible = False
        MruToolStripMenuItem4.Tag = String.Empty

        MruToolStripMenuItem5.Visible = False
        MruToolStripMenuItem5.Tag = String.Empty

        ToolStripSeparator2.Visible = False

        For wCount As Integer = 0 To MRUList.Count - 1
            Select Case wCount
                Case 0
                    MruToolStripMenuItem1.Tag = MRUList(wCount)
                    ' Tag holds the full path, while the caption shows a 1-based number and only
                    ' the last 60 characters of the path.
                    MruToolStripMenuItem1.Text = (wCount + 1).ToString & " " & GetLastXCharcters(MRUList(wCount), 60)
                    MruToolStripMenuItem1.Visible = True
                Case 1
                    MruToolStripMenuItem2.Tag = MRUList(wCount)
                    MruToolStripMenuItem2.Text = (wCount + 1).ToString & " " & GetLastXCharcters(MRUList(wCount), 60)
                    MruToolStripMenuItem2.Visible = True
                Case 2
                    MruToolStripMenuItem3.Tag = MRUList(wCount)
                    MruToolStripMenuItem3.Text = (wCount + 1).ToString & " " & GetLastXCharcters(MRUList(wCount), 60)
                    MruToolStripMenuItem3.Visible = True
                Case 3
                    MruToolStripMenuItem4.Tag = MRUList(wCount)
                    MruToolStripMenuItem4.Text = (wCount + 1).ToString & " " & GetLastXCharcters(MRUList(wCount), 60)
                    MruToolStripMenuItem4.Visible = True
                Case 4
                    MruToolStripMenuItem5.Tag = MRUList(wCount)
                    MruToolStripMenuItem5.Text = (wCount + 1).ToString & " " & GetLastXCharcters(MRUList(wCount), 60)
                    MruToolStripMenuItem5.Visible = True
            End Select
        Next wCount
        If MRUList.Count > 0 Then
            ToolStripSeparator2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' With no argument, the current profile is reloaded without a save prompt. With a path such as
    ''' "C:\p\profile\preset", ProfileFolder becomes "C:\p\profile\" (with a trailing backslash,
    ''' since paths are built by plain concatenation) and ProfileName becomes "preset".
    ''' </summary>
    Private Sub OpenProfile(Optional ProfileFolder_Name As String = "")
        If ProfileFolder_Name <> String.Empty Then
            'Ask to save existing profile
            If ProfileModified Then
                Dim wDR As DialogResult = MyMessageBox.Show(Me, "Save changes to " & ProfileName, "Profile Editor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Select Case wDR
                    Case DialogResult.Yes
                        WriteProfileFiles()
                        WriteFavListsFile()
                    Case DialogResult.No
                    Case DialogResult.Cancel
                        Return
                End Select
            End If

            ProfileFolder = System.IO.Path.GetDirectoryName(ProfileFolder_Name) & "\"
            ProfileName = System.IO.Path.GetFileName(ProfileFolder_Name)

        End If

        ' Reading comes before SetControls so the controls are filled from the newly loaded lists.
        ' The path is then pushed onto the MRU.
        ReadProfileFiles()
        ReadFavListsFile()
        SetControls()
        AddToMRU()

    End Sub

    Private Sub ScannerReadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScannerReadToolStripMenuItem.Click
        'Ask to save existing profile
        If ProfileModified Then
            Dim wSaveDR As DialogResult = MyMessageBox.Show(Me, "Save changes to " & ProfileName, "Profile Editor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case wSaveDR
                Case DialogResult.Yes
                    WriteProfileFiles()
                    WriteFavListsFile()
                Case DialogResult.No
                Case DialogResult.Cancel
                    Return
            End Select
        End If

        ' DoEvents lets the wait cursor appear before the modal scanner dialog opens.
        fMain.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim wDongPromt As New FrmSelectScanner_C
        wDongPromt.Tag = "Select Scanner"
        Dim wDR As DialogResult = wDongPromt.ShowDialog(Me)
        If wDR = DialogResult.OK Then
            ' An OK result with no drive chosen ends the command. The dialog is disposed on this
            ' early return as well as at the end.
            If String.IsNullOrEmpty(wDongPromt.ScannerDrive) Then
                wDongPromt.Dispose()
                wDongPromt = Nothing
                Return
            End If
            ' Yes runs the Save As handler first. Either answer then goes on to ScannerRead with
            ' the chosen drive.
            If MyMessageBox.Show(Me, "Reading from " & _RadioType.ToString & vbCrLf & vbCrLf &
                                               "Settings could be lost. Create new or select other profile?", "Profile Editor",
                                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                SaveAsToolStripMenuItem_Click(Nothing, Nothing)
            End If
            ScannerRead(wDongPromt.ScannerDrive)
        End If

        wDongPromt.Dispose()
        wDongPromt = Nothing

    End Sub

    ''' <summary>
    ''' Follows the same save prompt and scanner-selection steps as the read command, then passes
    ''' the drive to ScannerWrite without a further warning.
    ''' </summary>
    Private Sub ScannerWriteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScannerWriteToolStripMenuItem.Click
        'Ask to save existing profile
        If ProfileModified Then
            Dim wSaveDR As DialogResult = MyMessageBox.Show(Me, "Save changes to " & ProfileName, "Profile Editor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Select Case wSaveDR
                Case DialogResult.Yes
                    WriteProfileFiles()
                    WriteFavListsFile()
                Case DialogResult.No
                Case DialogResult.Cancel
                    Return
            End Select
        End If

        fMain.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim wDongPromt As New FrmSelectScanner_C
        wDongPromt.Tag = "Select Scanner"
        Dim wDR As DialogResult = wDongPromt.ShowDialog(Me)
        If wDR = DialogResult.OK Then
            If String.IsNullOrEmpty(wDongPromt.ScannerDrive) Then
                wDongPromt.Dispose()
                wDongPromt = Nothing
                Return
            End If
            ScannerWrite(wDongPromt.ScannerDrive)
        End If

        wDongPromt.Dispose()
        wDongPromt = Nothing
    End Sub

#End Region

End Class
