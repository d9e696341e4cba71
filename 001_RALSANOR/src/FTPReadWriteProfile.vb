' Connects the profile editor process to the scanner's FTP transfer. ReceiveFromProfileEditor
' unpacks a WM_COPYDATA message into a sender name and a serialized string and dispatches on the
' name. FTP reads and writes open an FrmFTP_C dialog centred on a rectangle the editor supplies,
' move profile.cfg and discvery.cfg, and report back through SendMessageToProfileEditor in the
' same layout. The file text travels between markers: START PROFILE / END PROFILE and START
' DISCOVERY / END DISCOVERY. Both FTP paths set a wait cursor on fMain and reset it to the arrow
' at the end.
Option Compare Text
Imports System.Windows.Forms

Public Class FTPReadWriteProfile

    ''' <summary>
    ''' Data holds five comma-separated numbers: a window handle, then the X, Y, width and height of
    ''' the rectangle the dialog is centred on. Each must parse, or the conversions below throw.
    ''' </summary>
    Public Shared Function FTPRead(Data As String) As String

        Dim FiledData = Data.Split(","c)
        Dim hWndNewOwner = New IntPtr(CLng(FiledData(0)))
        Dim X = CInt(FiledData(1))
        Dim Y = CInt(FiledData(2))
        Dim Width = CInt(FiledData(3))
        Dim Height = CInt(FiledData(4))

        fMain.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the modal dialog takes over.
        Application.DoEvents()

        Dim oFrmFTP_C As New FrmFTP_C
        oFrmFTP_C.Tag = "FTP Read Profile From The Scanner"
        oFrmFTP_C.TopMost = True
        oFrmFTP_C.StartPosition = FormStartPosition.Manual
        ' Centres the dialog in the given rectangle. For example, with width 800, X 100 and a
        ' dialog 300 wide, Left is 400 − 150 + 100 = 350.
        oFrmFTP_C.Left = ((Width / 2) - (oFrmFTP_C.Width / 2)) + X
        oFrmFTP_C.Top = ((Height / 2) - (oFrmFTP_C.Height / 2)) + Y

        Dim fTPError As String = String.Empty
        ' File work happens only when the dialog closes with OK; otherwise the dialog is just
        ' disposed.
        If oFrmFTP_C.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim ErrorMessage As String = String.Empty
            Dim ProfileBuffer As String
            Dim DiscoveryBuffer As String
            Try
                ProfileBuffer = String.Empty
                DiscoveryBuffer = String.Empty
                ' profile.cfg must exist before anything is read; discvery.cfg is optional and
                ' read only if present.
                If oFrmFTP_C IsNot Nothing AndAlso oFrmFTP_C.FileExists("/profile.cfg", fTPError) Then
                    ProfileBuffer = oFrmFTP_C.ReadFile("/profile.cfg", fTPError)
                    If oFrmFTP_C.FileExists("/discvery.cfg", fTPError) Then
                        DiscoveryBuffer = oFrmFTP_C.ReadFile("/discvery.cfg", fTPError)
                    End If
                    Dim TextBuffer As String = String.Empty
                    ' Each non-empty file is wrapped in its markers. If both files are empty, an
                    ' empty TextBuffer is still sent.
                    If ProfileBuffer <> String.Empty Then TextBuffer += "START PROFILE" & ProfileBuffer & "END PROFILE"
                    If DiscoveryBuffer <> String.Empty Then TextBuffer += "START DISCOVERY" & DiscoveryBuffer & "END DISCOVERY"
                    SendMessageToProfileEditor("Profile Editor FTP Read Sendback", TextBuffer)
                Else
                    ErrorMessage = "FTP error reading from the scanner" & vbCr & vbCr & "/profile.cfg not found"
                End If
            Catch ex As Exception
                ErrorMessage = "FTP error reading from the scanner" & vbCr & vbCr & ex.ToString
            End Try
            ' Any error text left by an FTP call replaces an exception or not-found message. After
            ' a successful send above, the editor can therefore get both the content and an error.
            If Not String.IsNullOrEmpty(fTPError) Then
                ErrorMessage = "FTP error reading from the scanner" & vbCr & vbCr & fTPError
            End If
            If ErrorMessage <> String.Empty Then
                SendMessageToProfileEditor("Profile Editor FTP Read Error Sendback", ErrorMessage)
            End If
        End If

        oFrmFTP_C.Dispose()
        oFrmFTP_C = Nothing

        fMain.Cursor = Cursors.Arrow
    End Function

    Public Shared Function FTPWrite(Data As String) As String
        ' The profile text is the sixth field and may itself hold commas.
        Dim FiledData = Data.Split(New Char() {","c}, 6)
        Dim hWndNewOwner = New IntPtr(CLng(FiledData(0)))
        Dim X = CInt(FiledData(1))
        Dim Y = CInt(FiledData(2))
        Dim Width = CInt(FiledData(3))
        Dim Height = CInt(FiledData(4))
        ' Buffer keeps all of the rest of Data, commas included, because the split stops at six
        ' parts.
        Dim Buffer As String = FiledData(5)

        fMain.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim oFrmFTP_C As New FrmFTP_C
        oFrmFTP_C.Tag = "FTP Write Profile To The Scanner"
        oFrmFTP_C.TopMost = True
        oFrmFTP_C.StartPosition = FormStartPosition.Manual
        oFrmFTP_C.Left = ((Width / 2) - (oFrmFTP_C.Width / 2)) + X
        oFrmFTP_C.Top = ((Height / 2) - (oFrmFTP_C.Height / 2)) + Y
        Dim fTPError As String = String.Empty
        If oFrmFTP_C.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim ErrorMessage As String = String.Empty
            Try
                Dim StartProfileIndex As Integer = Buffer.IndexOf("START PROFILE")
                If StartProfileIndex > -1 Then
                    Dim EndProfileIndex As Integer = Buffer.IndexOf("END PROFILE")
                    ' 13 is the length of "START PROFILE", so the content starts right after the
                    ' marker. For example, START at 0 and END PROFILE at 20 gives Substring(13,
                    ' 7). A missing end marker (−1) or one placed before the start makes the
                    ' length negative, and the write is skipped.
                    If EndProfileIndex - StartProfileIndex - 13 > -1 Then
                        oFrmFTP_C.WriteFiles("/profile.cfg", Buffer.Substring(StartProfileIndex + 13, EndProfileIndex - StartProfileIndex - 13), fTPError)
                    End If
                End If
                StartProfileIndex = Buffer.IndexOf("START DISCOVERY")
                If StartProfileIndex > -1 Then
                    Dim EndProfileIndex As Integer = Buffer.IndexOf("END DISCOVERY")
                    ' 15 is the length of "START DISCOVERY", following the same rule as the
                    ' profile section.
                    If EndProfileIndex - StartProfileIndex - 15 > -1 Then
                        oFrmFTP_C.WriteFiles("/discvery.cfg", Buffer.Substring(StartProfileIndex + 15, EndProfileIndex - StartProfileIndex - 15), fTPError)
                    End If
                End If
                ' Sent whenever no exception reaches this line, even if neither section was found
                ' or error text was set; an error reply may follow.
                SendMessageToProfileEditor("Profile Editor FTP Write Sendback", "Finished FTP writing to the scanner")

            Catch ex As Exception
                ErrorMessage = "FTP error writting to the scanner" & vbCr & vbCr & ex.ToString
            End Try
            If Not String.IsNullOrEmpty(fTPError) Then
                ErrorMessage = "FTP error writting to the scanner" & vbCr & vbCr & fTPError
            End If
            If ErrorMessage <> String.Empty Then
                SendMessageToProfileEditor("Profile Editor FTP Write Error Sendback", ErrorMessage)
            End If
        End If
        If oFrmFTP_C IsNot Nothing Then
            ' A BCD396XT scanner gets this one-time command whether or not the dialog returned OK,
            ' before the dialog is disposed.
            If ScannerMode = ScannerModeEnum.BCD396XT Then SendToScannerOneTime("EFM,UNIDEN" & vbCr)
        End If
        oFrmFTP_C.Dispose()
        oFrmFTP_C = Nothing

        fMain.Cursor = Cursors.Arrow
    End Function



    ''' <summary>
    ''' Reads a request the profile editor sent to the main window by WM_COPYDATA (its
    ''' InstancesChannels.SendMessageToProScan): ",From," in code page 28591, the bytes 1 2 3 4,
    ''' then the message serialized with BinaryFormatter. The FTP requests are carried out here;
    ''' the editor is told whether the scanner answers, its mass storage command goes to the scanner
    ''' and its seconds are kept.
    ''' </summary>
    Public Shared Sub ReceiveFromProfileEditor(LParam As IntPtr)
        ' The structure is copied out of LParam, and then exactly cbData bytes are copied into a
        ' managed array before parsing.
        Dim cds As Native.COPYDATASTRUCT = CType(Runtime.InteropServices.Marshal.PtrToStructure(LParam, GetType(Native.COPYDATASTRUCT)), Native.COPYDATASTRUCT)
        Dim Data(cds.cbData - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(cds.lpData, Data, 0, cds.cbData)
        Dim Index As Integer = -1
        ' Finds the first 1 2 3 4 run. The loop stops at Length − 4 so i + 3 stays in range; a
        ' message without the run is ignored.
        For i As Integer = 0 To Data.Length - 4
            If Data(i) = 1 AndAlso Data(i + 1) = 2 AndAlso Data(i + 2) = 3 AndAlso Data(i + 3) = 4 Then
                Index = i
                Exit For
            End If
        Next
        If Index < 0 Then Exit Sub
        ' The header starts with a comma, so From(0) is empty and From(1) is the sender name. For
        ' example, ",Profile Editor FTP Read," splits into "", "Profile Editor FTP Read", "".
        Dim From() As String = Text.Encoding.GetEncoding(28591).GetString(Data, 0, Index).Split(","c)
        ' At least two parts are needed before From(1) can be read.
        If From.Length < 2 Then Exit Sub
        Dim Message As String
        Using ms As New IO.MemoryStream(Data, Index + 4, Data.Length - Index - 4)
            ' The bytes after the marker are deserialized and converted to the message string.
            Message = CStr(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(ms))
        End Using
        ' Names not listed here are ignored.
        Select Case From(1)
            Case "Profile Editor FTP Read"
                FTPRead(Message)
            Case "Profile Editor FTP Write"
                FTPWrite(Message)
            Case "Profile Editor GetRadioResponding"
                SendMessageToProfileEditor("Profile Editor GetRadioResponding Sendback", RadioResponding.ToString)
            Case "Profile Editor SendMSM"
                ' The seconds come padded to three digits, as the program's own MSM command sends them.
                SendToScannerOneTime("MSM," & Message & vbCr)
            Case "Profile Editor SecondsMassStorageMode Changed"
                ' The message must be numeric text for CInt.
                SecondsMassStorageMode = CInt(Message)
        End Select
    End Sub

    ''' <summary>
    ''' Sends a result to the running profile editor by WM_COPYDATA, in the form its
    ''' InstancesChannels.ReceiveFromProScan reads: ",From," in code page 28591, the bytes 1 2 3 4,
    ''' then Message serialized with BinaryFormatter.
    ''' </summary>
    Private Shared Sub SendMessageToProfileEditor(From As String, Message As String)
        ' Picks the first ProfileEditor process that has a main window; if there is none, the
        ' reply is dropped.
        Dim Editor As Process = Process.GetProcessesByName("ProfileEditor").FirstOrDefault(Function(p) p.MainWindowHandle <> IntPtr.Zero)
        If Editor Is Nothing Then Exit Sub
        Dim Serialized As Byte()
        Using ms As New IO.MemoryStream
            Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            bf.Serialize(ms, Message)
            Serialized = ms.ToArray
        End Using
        ' The outgoing bytes follow the same layout that ReceiveFromProfileEditor parses, so
        ' either side can read the other's messages.
        Dim Data As Byte() = CombineBytes(CombineBytes(Text.Encoding.GetEncoding(28591).GetBytes("," & From & ","), New Byte() {1, 2, 3, 4}), Serialized)
        Dim Ptr As IntPtr = Runtime.InteropServices.Marshal.AllocCoTaskMem(Data.Length)
        Runtime.InteropServices.Marshal.Copy(Data, 0, Ptr, Data.Length)
        Dim cds As New Native.COPYDATASTRUCT With {.dwData = IntPtr.Zero, .cbData = Data.Length, .lpData = Ptr}
        ' &H4A is WM_COPYDATA. The unmanaged buffer is freed only after this call returns.
        Native.SendMessage(Editor.MainWindowHandle, &H4A, IntPtr.Zero, cds)
        Runtime.InteropServices.Marshal.FreeCoTaskMem(Ptr)
    End Sub

End Class
