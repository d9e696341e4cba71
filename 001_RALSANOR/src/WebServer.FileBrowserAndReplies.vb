Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading

Partial Public Class WebServer : Implements IDisposable

    '#001
    '/////////////////////////////////// Some constants //////////////////////////////////////


    Private Function ServeTestPage(Title As String, Content As String) As String
        Dim s As New Text.StringBuilder()
        s.Append("<!DOCTYPE html>" & vbCrLf)
        s.Append("<html lang='en'>" & vbCrLf)
        s.Append("<head>" & vbCrLf)
        s.Append("    <title>" + Title + "</title>" & vbCrLf)
        s.Append("    <link rel='icon' href='data:;base64,='>" & vbCrLf)
        s.Append("</head>" & vbCrLf)
        s.Append("<body>" & vbCrLf)
        s.Append("    <div style='font-family: Verdana;font-size:120%;'>" + Title + "</div><br>" & vbCrLf)
        s.Append("    <div style='font-family: Verdana;font-size:100%;'>" + Content + "</div>" & vbCrLf)
        s.Append("</body>" & vbCrLf)
        s.Append("</html>")
        Return s.ToString
    End Function

    Private Function ServeMainScript(FileNameParameters As String) As Text.StringBuilder

        FileNameParameters = FileNameParameters.Replace("\ws_main.js\", String.Empty)

        If FileNameParameters.Contains("?") Then
            Dim index = FileNameParameters.IndexOf("?")
            If index > -1 Then
                FileNameParameters = FileNameParameters.Substring(0, index)
            End If
        End If
        'Serve_Virtual_Scanner_Flag, Scanner_Control_Flag, Scanner_Type, Levels, Mute, Knob_Focused, vertical_mode
        Dim FileNameParametersArr = FileNameParameters.Split(","c)

        'Serve main script file
        Dim sCode As New Text.StringBuilder
        sCode.Append(Serve_Files1("ws_main.js"))
        sCode.Replace("[SERVE_VIRTUAL_SCANNER_FLAG]", FileNameParametersArr(0))
        sCode.Replace("[SCANNER_CONTROL_FLAG]", FileNameParametersArr(1))
        sCode.Replace("[SCANNER_TYPE]", FileNameParametersArr(2))
        sCode.Replace("[LEVELS]", FileNameParametersArr(3))
        sCode.Replace("[IMAGE_PANEL]", CStr(fMain.UpdateGUI(35, Nothing)))
        sCode.Replace("[IMAGE_DISPLAY]", CStr(fMain.UpdateGUI(36, Nothing)))
        sCode.Replace("[IMAGE_FREQ]", CStr(fMain.UpdateGUI(38, Nothing)))
        If FileNameParametersArr.Length > 4 Then sCode.Replace("[MUTE]", FileNameParametersArr(4))
        If FileNameParametersArr.Length > 5 Then sCode.Replace("[KNOB_FOCUSED]", FileNameParametersArr(5))
        If FileNameParametersArr.Length > 6 Then sCode.Replace("[VERTICAL_MODE]", FileNameParametersArr(6))
        Return sCode

    End Function

    Private Sub GetFoldersFiles(State As Object)
        Try

            Do
                If Not _ServerRunning1 Then Exit Do

                Thread.Sleep(METADATAINTERVAL)

                _finishedresponse = False
                _sbDirArrays = New Text.StringBuilder()
                _totFiles = 0
                _totDirs = 0
                _totSize = 0

                If Not _ServFolder.Trim = String.Empty Then
                    ServeFiles_Get_Files_Helper(False, _sbDirArrays, _totFiles, _totDirs, _totSize)
                End If

                _finishedresponse = True

                If _sbDirArrays IsNot Nothing Then
                    _tempsbDirArrays = _sbDirArrays
                    _temptotFiles = _totFiles
                    _temptotDirs = _totDirs
                    _temptotSize = _totSize
                End If

            Loop

        Catch ex As Exception
        End Try
    End Sub

    Private Function ServeFiles_Get_Files(Initial As Boolean, FileNameModified As String) As String

        Dim Err As String = String.Empty

        If _ServFolder.Trim = String.Empty Then
            Err = "Serve folder location not set"
        ElseIf _ServFolder.Length = 3 Then
            Err = "Can't serve root folder"
        ElseIf Not Directory.Exists(_ServFolder) Then
            Err = "Serve folder " + MakeCleanJsString(_ServFolder) + " doesn't exist"
        End If


        If Not Err = String.Empty Then
            Dim s As New Text.StringBuilder
            s.Append(Serve_Files1("ws_serv_folders_files.js"))
            s.Replace("[DIR_DATA]", "D.p([""Error:&nbsp;&nbsp;" + Err + """])")
            s.Replace("[NUM_FILES]", "0")
            s.Replace("[NUM_DIRS]", "0")
            s.Replace("[TOT_SIZE]", "0")
            s.Replace("[SOURCE_ROOT]", _ServFolder.Replace("\", "/"))
            Return s.ToString
        End If

        'Return root directory
        If Initial Then
            Dim s As New Text.StringBuilder
            Dim sbDirArrays1 As New Text.StringBuilder
            Dim totFiles As Integer
            Dim totDirs As Integer
            Dim totSize As Long

            ServeFiles_Get_Files_Helper(True, sbDirArrays1, totFiles, totDirs, totSize)

            s.Append(Serve_Files1("ws_serv_folders_files.js"))
            s.Replace("[DIR_DATA]", sbDirArrays1.ToString)
            s.Replace("[NUM_FILES]", totFiles.ToString)
            s.Replace("[NUM_DIRS]", totDirs.ToString)
            s.Replace("[TOT_SIZE]", totSize.ToString)
            s.Replace("[SOURCE_ROOT]", _ServFolder.Replace("\", "/"))
            Return s.ToString

        Else
            Static m_prevQueries As New Dictionary(Of String, String)

            Dim TotFiles As Integer
            Dim TotDirs As Integer
            Dim TotSize As Long
            Dim queryKey As String = FileNameModified.Replace("\?get_folders_files=", String.Empty)
            Dim sb As New Text.StringBuilder
            Dim sbDirArrays1 As New Text.StringBuilder
            Dim indexOfTime As Integer

            If Not _finishedresponse Then
                If _tempsbDirArrays IsNot Nothing Then
                    sbDirArrays1 = _tempsbDirArrays
                    TotFiles = _temptotFiles
                    TotDirs = _temptotDirs
                    TotSize = _temptotSize

                Else
                    Return String.Empty
                End If
            Else

                sbDirArrays1 = _sbDirArrays
                TotFiles = _totFiles
                TotDirs = _totDirs
                TotSize = _totSize

            End If

            If queryKey.Contains("?_=") Then
                indexOfTime = queryKey.IndexOf("?_=")
            ElseIf queryKey.Contains("&_=") Then
                indexOfTime = queryKey.IndexOf("&_=")
            End If

            If indexOfTime > 0 Then
                queryKey = queryKey.Substring(0, indexOfTime)
            End If

            Dim sbDirArraysStr As String = TotFiles.ToString + vbLf + TotDirs.ToString + vbLf + TotSize.ToString + vbLf + sbDirArrays1.ToString

            If m_prevQueries.ContainsKey(queryKey) Then
                If m_prevQueries.Item(queryKey) = sbDirArraysStr Then
                    Return String.Empty
                Else
                    m_prevQueries.Item(queryKey) = sbDirArraysStr
                    Return sbDirArraysStr
                End If
            Else
                m_prevQueries.Add(queryKey, sbDirArraysStr)
                Return sbDirArraysStr
            End If
        End If
    End Function

    Private Sub ServeFiles_Get_Files_Helper(Initial As Boolean, ByRef SbDirArrays1 As Text.StringBuilder, ByRef TotFiles As Integer, ByRef TotDirs As Integer, ByRef TotSize As Long)
        If Not _ServerRunning1 Then Exit Sub

        Dim curDirLevel As Integer = -100
        Dim dirs As New List(Of String)
        dirs.Insert(0, _ServFolder)

        If Not Initial Then
            'Get the dir list
            DirSearch(_ServFolder, dirs, True, True)

            'first replace all spaces with 1|1 and a period (.) with 2|2 and then sort
            'and at the end replace back  1|1 with space and 2|2 with period
            dirs = SortDirList(dirs)
        End If
        'Add a marker to all end of the list so we can do stuff in the last loop iteration
        dirs.Add("*EOF*")

        Dim newLine As String = ""
        'Loop through each dir and add files to array. At end of each dir add dirs
        For dirCnt As Integer = 0 To dirs.Count - 1
            If Not _ServerRunning1 Then Exit For

            Dim curDir As String = dirs(dirCnt)

            If curDir = "*EOF*" OrElse Directory.Exists(curDir) Then
                Try
                    'get current dir level
                    Dim newDirLevel As Integer = curDir.Split(System.IO.Path.DirectorySeparatorChar).Length
                    If curDir.Length < 64 AndAlso curDir = System.IO.Path.GetPathRoot(curDir) Then
                        newDirLevel -= 1
                    End If

                    curDirLevel = newDirLevel

                    Dim sb1 As New Text.StringBuilder
                    If curDir <> "*EOF*" Then
                        Dim filesAtRoot As New List(Of String)(System.IO.Directory.GetFiles(curDir, "*.*", System.IO.SearchOption.TopDirectoryOnly))

                        filesAtRoot.Sort()
                        Dim MDTM As String = "-"

                        MDTM = GetCurrentDateTime(1, System.IO.Directory.GetLastWriteTime(curDir))

                        Dim size As Long = 0

                        sb1.Append("D.p([" + newLine)

                        Dim curDirUnix As String = curDir.Replace("\", "/")

                        sb1.Append("""").Append(MakeCleanJsString(curDirUnix)).Append("*").Append(size).Append("*").Append(MDTM).Append("""," + newLine)

                        'Parse all files in current folder and add to sb1
                        Dim totalSize As Long = 0


                        For Each file1 As String In filesAtRoot
                            If Not _ServerRunning1 Then Exit Sub

                            Dim curFile As New FileInfo(file1)

                            MDTM = "-"
                            MDTM = GetCurrentDateTime(1, curFile.LastWriteTime)

                            sb1.Append("""").Append(MakeCleanJsString(Path.GetFileName(file1))).Append("*").Append(curFile.Length).Append("*").Append(MDTM).Append("""," + newLine)
                            TotSize += curFile.Length
                            totalSize += curFile.Length
                            TotFiles += 1
                        Next
                        sb1.Append("").Append(totalSize).Append("," + newLine)

                        'Parse the subdirs and add
                        Dim directoryList As String = ""
                        Dim subDirArr As New List(Of String)(System.IO.Directory.GetDirectories(curDir))
                        subDirArr = SortDirList(subDirArr)

                        For Each subDir As String In subDirArr
                            If Not _ServerRunning1 Then Exit Sub

                            Dim ind1 As Integer = dirs.IndexOf(subDir)
                            If ind1 = -1 Then Continue For

                            directoryList += CStr(ind1) + "*"
                        Next

                        If directoryList.EndsWith("*") Then
                            directoryList = directoryList.Remove(directoryList.Length - 1)
                        End If

                        sb1.Append("""").Append(directoryList).Append("""" + newLine)

                        sb1.Append("])" & vbLf)

                        SbDirArrays1.Append(sb1.ToString)
                        TotDirs += 1

                    End If

                Catch ex As Exception
                    SbDirArrays1.Append("D.p([""").Append(MakeCleanJsString(curDir.Replace("\", "/"))).Append("*0*-"",0,""""])" & vbLf)
                    TotDirs += 1
                End Try
            Else

                'If directory is not found then return empty SbDirArrays1
                If curDir <> "*EOF*" Then
                    SbDirArrays1.Clear()
                    TotFiles = 0
                    TotDirs = 0
                    TotSize = 0
                End If

            End If
        Next

    End Sub

    Private Sub DirSearch(sDir As String, lstDirs As List(Of String), skipHidden As Boolean, skipSystem As Boolean)
        Try
            If System.IO.Directory.Exists(sDir) Then

                For Each d As String In System.IO.Directory.GetDirectories(sDir)
                    Dim attr As FileAttributes = File.GetAttributes(d)
                    If skipHidden AndAlso (attr And FileAttributes.Hidden) = FileAttributes.Hidden Then Continue For
                    If skipSystem AndAlso (attr And FileAttributes.System) = FileAttributes.System Then Continue For
                    lstDirs.Add(d)
                    DirSearch(d, lstDirs, skipHidden, skipSystem)
                Next
            End If
        Catch excpt As Exception
        End Try
    End Sub

    Private Function SortDirList(lstDirs As List(Of String)) As List(Of String)
        For i As Integer = 0 To lstDirs.Count - 1
            If Not _ServerRunning1 Then Return lstDirs

            lstDirs(i) = lstDirs(i).Replace(" ", "1|1")
            lstDirs(i) = lstDirs(i).Replace(".", "2|2")
        Next
        lstDirs.Sort()

        For i As Integer = 0 To lstDirs.Count - 1
            If Not _ServerRunning1 Then Return lstDirs

            lstDirs(i) = lstDirs(i).Replace("1|1", " ")
            lstDirs(i) = lstDirs(i).Replace("2|2", ".")
        Next
        Return lstDirs
    End Function

    Private Function MakeCleanJsString(s As String) As String
        Return s.Replace("\", "\\").Replace("&", "&amp;").Replace(ChrW(&H2028), String.Empty).Replace(ChrW(&H2029), String.Empty)
    End Function

    Private Function GetCoordsRect(Button As Control) As String

        If Button Is Nothing Then
            Return String.Empty
        End If

        Dim ImageWidth As Integer
        Dim ImageHeight As Integer

        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
                ImageWidth = 1
                ImageHeight = 0

            Case RadioType.BCD325P2, RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT, RadioType.BCT15,
            RadioType.BCT15X, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BR330T,
            RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996P2, RadioType.BCD160DN, RadioType.BCD260DN
                'BCD160DN BCD260DN UBCD160DN UBCD260DN BR330T BC346XT UBC125XLT UBC126AT
                ImageWidth = 0
                ImageHeight = 0

            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.BCD436HP, RadioType.BCD536HP, RadioType.UBCD3600XLT, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT
                ImageWidth = -7
                ImageHeight = -6

            Case Else

        End Select

        Return Button.Left + ImageWidth & "," & Button.Top + ImageHeight & "," & Button.Left + Button.Width + ImageWidth & "," & Button.Top + Button.Height + ImageHeight

    End Function

    Private Function GetCoordsRect1(Rectangle As Rectangle) As String
        Dim ImageWidth As Integer
        Dim ImageHeight As Integer

        Select Case _RadioType
            Case RadioType.BC780XLT, RadioType.BC796D, RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.USDS100
                ImageWidth = 0
                ImageHeight = 0
            Case Else
        End Select

        Return Rectangle.Left + ImageWidth & "," & Rectangle.Top + ImageHeight & "," & Rectangle.Left + Rectangle.Width + ImageWidth & "," & Rectangle.Top + Rectangle.Height + ImageHeight + 1

    End Function

    Private Function GetCoordsCircle(knob As Control) As String

        If knob Is Nothing Then
            Return String.Empty
        End If

        Dim Radius As Integer
        Radius = CInt(knob.Width / 2)

        Return knob.Left + Radius & "," & knob.Top + Radius & "," & Radius

    End Function

    Private Function Authenticate(Password As String) As Integer
        Select Case True
            Case StrComp(_AudioStreamPassword, Password, CompareMethod.Binary) = 0
                Return 1
            Case StrComp(_ScannerMonitorPassword, Password, CompareMethod.Binary) = 0
                Return 2
            Case StrComp(_ScannerControlPassword, Password, CompareMethod.Binary) = 0
                Return 3
            Case StrComp(_FileFolderPassword, Password, CompareMethod.Binary) = 0
                Return 4
            Case StrComp(_MasterPassword, Password, CompareMethod.Binary) = 0
                Return 5
            Case Else
                Return 0
        End Select
    End Function

    Private Function GetFavoriteIcon() As String
        Dim s As New Text.StringBuilder
        s.Append("AAABAAEAEBAAAAEACABoBQAAFgAAACgAAAAQAAAAIAAAAAEACAAAAAAAQAEAAAAAAAAAAAAAAAAAAAAAAAAAAAAA////AADg4AAAoOAAtra2AH5/fQAAAIAAgICAAAAAAAAA/wAAAAAAAJCbnQAAERgAADVKAAAjMQ")
        s.Append("AAMT8AAEp1AA5YWAAqdXUAAGNjAACurgAAx8cAAHx8AAAxMQAASkoAHBwcACoqKgB4gYIAM5n/AAAAmQDAwMAAAP//AP//AACCgoIAkqGhAAAAAABsdHYAQEBAAGyGnwBZjL8AGUx/AExmfwAmcr8AOWyfAGBgYAAg")
        s.Append("ICAAAAAAAJlmZgBmMzMA/wAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
        s.Append("AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
        s.Append("AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
        s.Append("AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
        s.Append("AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
        s.Append("AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
        s.Append("AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
        s.Append("AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAHAAcABwAABwAHx8fHx8fAAAAAAAAAAAAAB8fHx8fHwAcABwAHAAA")
        s.Append("HAAfHx8fHx8AAAAAAAAAAAAAAAAAAAAAABwAHAAcAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA")
        s.Append("AAAAAAAP//AAD//wAA//8AAJ/5AAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAAA//8AAP//AAD//wAA//8AAP//AAAA")

        Return s.ToString

    End Function

    Private Function GetMimeType(sFile As String) As String
        Dim rk As Microsoft.Win32.RegistryKey
        Dim cr As Microsoft.Win32.RegistryKey
        Dim ct As String
        Dim fi As FileInfo

        fi = New FileInfo(sFile)

        rk = Microsoft.Win32.Registry.ClassesRoot

        cr = rk.OpenSubKey(fi.Extension)

        If cr Is Nothing Then
            rk.Close()
            Return "application/x-msdownload"
        End If

        ct = CStr(cr.GetValue("Content Type"))
        If ct = String.Empty Then
            rk.Close()
            cr.Close()
            Return "application/x-msdownload"
        Else
            rk.Close()
            cr.Close()
            Return ct
        End If
    End Function

    Private Function Return101(Key As String) As String

        Dim s As New StringBuilder
        s.Append("HTTP/1.1 101 Switching Protocols" & vbCrLf)
        s.Append("Connection: Upgrade" & vbCrLf)
        s.Append("Sec-WebSocket-Accept: " & Convert.ToBase64String(SHA1.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(Key & "258EAFA5-E914-47DA-95CA-C5AB0DC85B11"))) & vbCrLf)
        s.Append("Upgrade: Websocket" & vbCrLf)
        s.Append("Server: ProScan " + VersionNumber + vbCrLf)
        s.Append(vbCrLf)

        Return s.ToString
    End Function

    Private Function Return200(length As String, MimeType As String) As String
        Dim s As New StringBuilder
        s.Append("HTTP/1.1 200 OK" & vbCrLf)
        s.Append("Server: ProScan " + VersionNumber + vbCrLf)
        s.Append("Content-Type: " + MimeType + vbCrLf)
        If Not length = "0" Then
            s.Append("Content-Length: " + length + vbCrLf)
        End If

        s.Append("Connection: Keep-Alive" & vbCrLf)
        s.Append(vbCrLf)

        Return s.ToString
    End Function

    Private Function Return302(Location As String) As String
        Dim s1 As New Text.StringBuilder
        s1.Append("HTTP/1.1 302 Found" + vbCrLf)
        s1.Append("Location: " + Location + vbCrLf)
        s1.Append("Connection: close" + vbCrLf)
        s1.Append(vbCrLf)
        Return s1.ToString
    End Function

    Private Function Return303(cHTTPRequestHeaders1 As HTTPRequestHeaders, password As String, type As Integer) As String
        Dim s As New StringBuilder
        s.Append("HTTP/1.1 303 See Other" & vbCrLf)
        s.Append("Server: ProScan " + VersionNumber + vbCrLf)
        s.Append("Location: /" & vbCrLf)

        Dim ind As Integer

        Select Case type
            Case 0

                'Logoff by deleting all auth cookie

                Dim allCookies As String = cHTTPRequestHeaders1.Cookie
                Dim eachCookie() As String = allCookies.Split(";"c)

                For Each cook As String In eachCookie
                    cook = cook.Trim
                    ind = cook.IndexOf("=")
                    If ind > 0 Then
                        If cook.Remove(ind).StartsWith("ws") Then
                            s.Append("Set-Cookie: " & cook.Remove(ind) & "=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                        End If
                    End If
                Next


            Case 1

                s.Append("Set-Cookie: ws1=" & password & "; Path=/; Expires=" & Format(Now.AddDays(365).ToUniversalTime, "R") & vbCrLf)
                s.Append("Set-Cookie: ws2=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws3=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws5=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)

            Case 2

                s.Append("Set-Cookie: ws2=" & password & "; Path=/; Expires=" & Format(Now.AddDays(365).ToUniversalTime, "R") & vbCrLf)
                s.Append("Set-Cookie: ws1=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws3=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws5=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)

            Case 3

                s.Append("Set-Cookie: ws3=" & password & "; Path=/; Expires=" & Format(Now.AddDays(365).ToUniversalTime, "R") & vbCrLf)
                s.Append("Set-Cookie: ws1=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws2=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws5=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)

            Case 4

                s.Append("Set-Cookie: ws4=" & password & "; Path=/; Expires=" & Format(Now.AddDays(365).ToUniversalTime, "R") & vbCrLf)
                s.Append("Set-Cookie: ws5=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)

            Case 5

                s.Append("Set-Cookie: ws5=" & password & "; Path=/; Expires=" & Format(Now.AddDays(365).ToUniversalTime, "R") & vbCrLf)
                s.Append("Set-Cookie: ws1=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws2=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws3=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)
                s.Append("Set-Cookie: ws4=; Path=/; Expires=Thu, 01 Jan 1970 00:00:01 GMT" & vbCrLf)

        End Select

        s.Append(vbCrLf)

        Return s.ToString
    End Function
End Class
