' Moves scanner profile data between the editor's current profile folder and a scanner. It can do
' this directly through a drive path, or by exchanging a marked-up text block with ProScan through
' window messages. Reads copy profile.cfg and discvery.cfg into ProfileFolder & ProfileName, clear
' ProfileModified, then reload the lists and refresh the controls. Writes rebuild both files from
' PfList and DisList with fresh TargetModel and FormatVersion header lines. FTP requests go out
' through SendMessageToProScan carrying the window handle and bounds, and incoming WM_COPYDATA
' messages are handed to ReceiveFromProScan.
Imports System.IO
Imports System.Text
Imports Profile_Editor.ProgramVariables

Partial Public Class FrmProfileEditor
    Inherits BaseForm

    'Required by the Windows Form Designer

    Private Sub ScannerRead(ByVal Drive As String)
        ' DoEvents lets the wait cursor paint before the blocking file work starts.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try
            Dim Str As String = String.Empty
            ' discvery.cfg is only looked at when profile.cfg exists; without profile.cfg nothing
            ' is copied or reloaded.
            If File.Exists(Drive & "\" & sdRoot & "\profile.cfg") Then
                Str = File.ReadAllText(Drive & "\" & sdRoot & "\profile.cfg")
                File.WriteAllText(ProfileFolder & ProfileName & "\profile.cfg", Str)

                Str = String.Empty

                ' discvery.cfg is optional; when the scanner has none, the local discvery.cfg
                ' keeps its previous contents.
                If File.Exists(Drive & "\" & sdRoot & "\discvery.cfg") Then
                    Str = File.ReadAllText(Drive & "\" & sdRoot & "\discvery.cfg")
                    File.WriteAllText(ProfileFolder & ProfileName & "\discvery.cfg", Str)
                End If

                ' The local files now match the scanner, so the profile is marked unmodified
                ' before the lists are reloaded from them.
                ProfileModified = False
                UpdateCaption()

                ReadProfileFiles()
                ReadFavListsFile()
                SetControls()

                Message(Me, "Finished reading from the scanner")
            Else
                Message(Me, "Error reading from the scanner" & vbCr & vbCr & Drive & "\" & sdRoot & "\profile.cfg not found")
            End If
        Catch ex As Exception
            Message(Me, "Error reading from the scanner" & vbCr & vbCr & ex.ToString)
        End Try

        ' Placed after the Try block so the cursor resets on both the success and the error path.
        Cursor = Cursors.Arrow
    End Sub

    Public Sub FTPScannerRead(ByVal Str As String)
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try
            Dim Profile_Read As Boolean = False
            ' 13 is the length of "START PROFILE", so the section is the text between the marker's
            ' end and "END PROFILE". For example, "START PROFILEabcEND PROFILE" gives ix=0, ix2=16
            ' and length 16-0-13=3, which yields "abc". A missing end marker makes ix2=-1, the
            ' length negative, and the section is skipped.
            Dim ix = Str.IndexOf("START PROFILE")

            If ix > -1 Then
                Dim ix2 As Integer = Str.IndexOf("END PROFILE")
                If ix2 - ix - 13 > -1 Then
                    File.WriteAllText(ProfileFolder & ProfileName & "\profile.cfg", Str.Substring(ix + 13, ix2 - ix - 13))
                    Profile_Read = True
                End If
            End If

            ' The same extraction applies here, with 15 as the length of "START DISCOVERY".
            ix = Str.IndexOf("START DISCOVERY")

            If ix > -1 Then
                Dim ix2 As Integer = Str.IndexOf("END DISCOVERY")
                If ix2 - ix - 15 > -1 Then
                    File.WriteAllText(ProfileFolder & ProfileName & "\discvery.cfg", Str.Substring(ix + 15, ix2 - ix - 15))
                End If
            End If

            ' Reloading happens only when a profile section was extracted; a discovery section on
            ' its own is written but not reloaded.
            If Profile_Read Then
                ProfileModified = False
                UpdateCaption()

                ReadProfileFiles()
                ReadFavListsFile()
                SetControls()
            End If

            ' This message is shown even when neither section was found in the text.
            Message(Me, "FTP finished reading from the scanner")
        Catch ex As Exception
            Message(Me, ex.ToString)
        End Try

        Cursor = Cursors.Arrow
    End Sub

    Private Sub ScannerWrite(ByVal Drive As String)
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try
            ' Both header lines are rebuilt with sdRoot as the TargetModel, and any such lines
            ' already in the list are dropped, so each header appears exactly once.
            Dim SB As StringBuilder = New StringBuilder
            SB.Append("TargetModel" & vbTab & sdRoot & vbCrLf)
            SB.Append("FormatVersion" & vbTab & "1.00" & vbCrLf)
            For Each Str As String In PfList
                If Not Str.StartsWith("TargetModel") Then
                    If Not Str.StartsWith("FormatVersion") Then
                        SB.Append(Str & vbCrLf)
                    End If
                End If
            Next
            ' This overwrites the file on the scanner; a missing Drive\sdRoot folder makes
            ' WriteAllText throw, which is caught below.
            File.WriteAllText(Drive & "\" & sdRoot & "\profile.cfg", SB.ToString)

            SB.Clear()
            SB.Append("TargetModel" & vbTab & sdRoot & vbCrLf)
            SB.Append("FormatVersion" & vbTab & "1.00" & vbCrLf)
            For Each Str As String In DisList
                If Not Str.StartsWith("TargetModel") Then
                    If Not Str.StartsWith("FormatVersion") Then
                        SB.Append(Str & vbCrLf)
                    End If
                End If
            Next
            File.WriteAllText(Drive & "\" & sdRoot & "\discvery.cfg", SB.ToString)

            Message(Me, "Finished writing to the scanner")
        Catch ex As Exception
            Message(Me, "Error writing to the scanner" & vbCr & vbCr & ex.ToString)
        End Try

        Cursor = Cursors.Arrow
    End Sub

    Private Sub FTPScannerWrite()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim SB As StringBuilder = New StringBuilder
        ' Markers are appended with no line break, so each marker runs straight into the following
        ' text; FTPScannerRead cuts at the fixed marker lengths and relies on this layout.
        SB.Append("START PROFILE")
        SB.Append("TargetModel" & vbTab & sdRoot & vbCrLf)
        SB.Append("FormatVersion" & vbTab & "1.00" & vbCrLf)
        For Each Str As String In PfList
            If Not Str.StartsWith("TargetModel") Then
                If Not Str.StartsWith("FormatVersion") Then
                    SB.Append(Str & vbCrLf)
                End If
            End If
        Next
        SB.Append("END PROFILE")

        SB.Append("START DISCOVERY")
        SB.Append("TargetModel" & vbTab & sdRoot & vbCrLf)
        SB.Append("FormatVersion" & vbTab & "1.00" & vbCrLf)
        For Each Str As String In DisList
            If Not Str.StartsWith("TargetModel") Then
                If Not Str.StartsWith("FormatVersion") Then
                    SB.Append(Str & vbCrLf)
                End If
            End If
        Next
        SB.Append("END DISCOVERY")

        ' The handle and the four bounds come first as comma-separated values, and the text block
        ' is the last field.
        SendMessageToProScan("Profile Editor FTP Write", Handle.ToString & "," & Left & "," & Top & "," & Width & "," & Height & "," & SB.ToString)
        Cursor = Cursors.Arrow
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Only WM_COPYDATA gets extra handling, and its LParam goes to ReceiveFromProScan; every
        ' message, including that one, still reaches the base WndProc.
        Select Case m.Msg
            Case NativeMethods.WM_COPYDATA
                ReceiveFromProScan(m.LParam)
        End Select
        MyBase.WndProc(m)
    End Sub

    Public Sub RaiseEvent_DarkModeChangeEvent()
        RaiseEvent DarkModeChangeEvent()
    End Sub

    Private Sub GetPaths()
        Try
            ' Substring(3) strips a drive prefix such as "C:\", so "C:\Program Files\X\" maps to
            ' "<LocalAppData>\VirtualStore\Program Files\X\". If that folder does not exist, or
            ' building the path throws, ProgramPath is used instead.
            ProgramDataFilesPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\VirtualStore\" & ProgramPath.Substring(3)
            If Not IO.Directory.Exists(ProgramDataFilesPath) Then
                ProgramDataFilesPath = ProgramPath
            End If

        Catch ex As Exception
            ProgramDataFilesPath = ProgramPath
        End Try

    End Sub

    '********************************************************************************************************************
    '           Menu Click Events
    '           File Menu
    '********************************************************************************************************************
    Private Sub FTPScannerReadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FTPScannerReadToolStripMenuItem.Click
        ' A read request sends only the handle and bounds, with no text block.
        SendMessageToProScan("Profile Editor FTP Read", Handle.ToString & "," & Left & "," & Top & "," & Width & "," & Height)
    End Sub


    Private Sub FTPScannerWriteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FTPScannerWriteToolStripMenuItem.Click
        FTPScannerWrite()
    End Sub

    Private Sub TestSaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestSaveToolStripMenuItem.Click
        ' The test items log through d and then reuse the ordinary handlers.
        d("TestSaveToolStripMenuItem")
        SaveToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub TestOpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestOpenToolStripMenuItem.Click
        d("TestOpenToolStripMenuItem")
        OpenProfile("")
    End Sub

    Private Sub Test1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Test1ToolStripMenuItem.Click
        d("Test1ToolStripMenuItem")
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose; the base dispose runs in either
            ' case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '============================================================
    '   This is run before InitializeComponent
    '            
    'This is required for the Dark Mode Toggle or the Screen flashes white at startup
    Public Sub New() ' MainForm constructor
        ' ProgramPath is given a trailing backslash so that file names can be concatenated onto it
        ' directly.
        dmMain = Me
        ProgramPath = Application.StartupPath
        If Not ProgramPath.EndsWith("\") Then
            ProgramPath = ProgramPath & "\"
        End If

        'Handle Dark Mode
        Try
            Dim ConfigFilePath As String = Application.StartupPath
            If Not ConfigFilePath.EndsWith("\") Then
                ConfigFilePath = ConfigFilePath & "\"
            End If

            ' This local shadows the shared ProgramDataFilesPath, so the shared field is not set
            ' here; it is resolved with the same VirtualStore fallback that GetPaths uses.
            Dim ProgramDataFilesPath As String = String.Empty
            Try
                ProgramDataFilesPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\VirtualStore\" & ConfigFilePath.Substring(3)

                If Not IO.Directory.Exists(ProgramDataFilesPath) Then
                    ProgramDataFilesPath = ConfigFilePath
                End If

            Catch ex As Exception
                ProgramDataFilesPath = ConfigFilePath
            End Try

            If System.IO.File.Exists(ProgramDataFilesPath & "Profile Editor.cfg") Then
                Dim AllLines() As String = System.IO.File.ReadAllLines(ProgramDataFilesPath & "Profile Editor.cfg")
                Dim ValueStrt As String
                Dim ix As Integer
                For Each row As String In AllLines
                    ' Valid lines look like "[KEY]=value". For "[DARK MODE]=1", InStr returns 11,
                    ' Mid(row,2,9) gives "DARK MODE", and Mid(row,13) gives "1". A result of 1 or
                    ' less means the line has no key and is skipped.
                    ix = InStr(row, "]=")
                    If ix > 1 Then
                        'Valid line
                        ValueStrt = Mid(row, ix + 2)
                        Select Case Mid(row, 2, ix - 2).Trim

                            Case "DARK MODE"
                                ' Only the values 0 and 1 are accepted; anything else leaves
                                ' DarkModeMode unchanged.
                                If IsNumeric(ValueStrt) Then
                                    If CInt(ValueStrt) > -1 Then
                                        If CInt(ValueStrt) < 2 Then
                                            DarkModeMode = CInt(ValueStrt)
                                        End If
                                    End If
                                End If

                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        ' Index 0 is the program path, so args(4) is the fifth argument. When present, it
        ' overrides the config file: exactly "False" gives 0 and any other text gives 1.
        Dim args() As String = Environment.GetCommandLineArgs
        If args.Length > 4 Then
            DarkModeMode = If(args(4) = "False", 0, 1)
        End If

        ' Dark mode must be applied before InitializeComponent creates the controls.
        SetDarkMode() 'DO NOT DELETE

        'This call is required by the designer.
        InitializeComponent()

    End Sub
    '============================================================

End Class
