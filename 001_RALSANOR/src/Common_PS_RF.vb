' Shared helpers used across the program. They cover message boxes run on the main form's thread,
' numeric and hex text checks, web download and upload with one retry, byte and sample array
' conversion, and time formatting driven by the MilitaryTime and MonthDayYearFormat settings. They
' also cover window and process lookup through user32 and WMI, and drawing of rounded shapes.
' GetMetaData is the main pipeline: it takes now-playing text from the scanner state, another
' program's window title or a file, filters it and caps it at 100 characters. It then writes that
' text to labels, the MetaDataWebPage fields and two stream metadata byte blocks built by
' GetMetaDataBytes. GetCpuPercentage and GetMetaData keep module-level state between calls, so
' each result depends on the earlier calls. Option Compare Text makes =, <> and Like on strings
' here case-insensitive, but String methods such as Contains, EndsWith, Replace and IndexOf stay
' case-sensitive.
Option Compare Text

Imports Newtonsoft.Json
Imports System.Buffer
Imports System.Device.Location
Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.IO
Imports System.IO.Ports
Imports System.Management
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Security.Principal
Imports System.Text
Imports System.Text.RegularExpressions

Imports ProScan1

Module Common_PS_RF

    ''' <summary>The line breaks that text is split on: CR LF, CR or LF.</summary>
    Public ReadOnly CrLfStringSplit As String() = {vbCrLf, vbCr, vbLf}

    ''' <summary>
    ''' Shows an information box owned by the given window, or by fMain when owner is Nothing. A
    ''' Nothing message shows nothing at all. Unless ShowFullPath is set, a fixed project folder
    ''' prefix is cut out of the text so that paths in exception text stay short.
    ''' </summary>
    Public Sub Message(owner As IWin32Window, Message As String, Optional ShowFullPath As Boolean = False)
        If Message Is Nothing Then
            Exit Sub
        End If
        If owner Is Nothing Then owner = fMain
        If ShowFullPath = False Then
            Message = Message.Replace("C:\Users\Developer\Documents\Visual Studio\Projects", String.Empty)
        End If
        ' Invoke is synchronous, so a worker thread that calls this waits here until the user
        ' closes the box.
        If fMain IsNot Nothing AndAlso fMain.InvokeRequired Then
            fMain.Invoke(Sub() MyMessageBox.Show(owner, Message, "ProScan", MessageBoxButtons.OK, MessageBoxIcon.Information))
        Else
            MyMessageBox.Show(owner, Message, "ProScan", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string, which fails to parse, so Nothing gives
    ''' False. NumberStyles.Any with the invariant culture also accepts forms such as "(1,000)", "
    ''' 1.5e3 " and "-7".
    ''' </summary>
    Public Function IsNumericStr(Expression As String) As Boolean
        Dim result As Double
        Return Double.TryParse(Convert.ToString(Expression), NumberStyles.Any, NumberFormatInfo.InvariantInfo, result)
    End Function

    ''' <summary>
    ''' Accepts hex digits with an optional trailing h or H, so "1Fh" and "ff" give True. "h" alone
    ''' gives False because it is empty after the suffix is removed. "0x1F" also gives False because
    ''' of the x.
    ''' </summary>
    Public Function IsNumericHexStr(Expression As String) As Boolean
        Expression = Expression.Trim
        If Expression.EndsWith("h") OrElse Expression.EndsWith("H") Then
            Expression = Expression.Remove(Expression.Length - 1)
        End If
        Dim i As Integer
        If Expression.Length = 0 Then Return False
        For i = 1 To Expression.Length
            ' Tests one character at a time with the 1-based Mid, so any non-hex character,
            ' including an inner space, rejects the whole string.
            If Mid(Expression, i, 1) Like "[0-9a-fA-F]" = False Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Downloads a URL as text. If the first attempt throws for any reason, it tries exactly once
    ''' more, and if that also fails it returns an empty string. An empty result therefore cannot be
    ''' told apart from a failed download.
    ''' </summary>
    Public Function HTTPDownloadString(URL As String, Headers As String(), Optional Encoding As Encoding = Nothing) As String
        Dim wClient As MyWebClient = New MyWebClient()
        Dim Result As String
        Try
            If Headers IsNot Nothing Then
                For Each Header In Headers
                    ' Each header entry is one "Name,Value" string split on its first comma field.
                    ' Only the first two parts are used, so a value with a further comma loses
                    ' everything after it.
                    Dim t = Header.Split(",")
                    wClient.Headers.Add(t(0), t(1))
                Next
            End If

            If Encoding Is Nothing Then
                ' With no encoding given, the response is decoded with code page 28591.
                wClient.Encoding = System.Text.Encoding.GetEncoding(28591)
            Else
                wClient.Encoding = Encoding
            End If

            Result = wClient.DownloadString(URL)
            Return Result
        Catch ex As Exception
            Try
                Result = wClient.DownloadString(URL)
                Return Result
            Catch ex2 As Exception
            End Try
        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Posts Data as a form-urlencoded body and returns the response text. It follows the same
    ''' one-retry-then-empty-string rule as HTTPDownloadString. The caller must supply Data already
    ''' in "name=value" form.
    ''' </summary>
    Public Function HTTPUploadString(URL As String, Data As String, Optional Encoding As Encoding = Nothing) As String
        Dim wClient As MyWebClient = New MyWebClient()
        Dim Result As String = String.Empty
        Try
            wClient.Headers.Add("Content-Type", "application/x-www-form-urlencoded")

            If Encoding Is Nothing Then
                wClient.Encoding = System.Text.Encoding.GetEncoding(28591)
            Else
                wClient.Encoding = Encoding
            End If

            Result = wClient.UploadString(URL, Data)
            Return Result
        Catch ex As Exception
            Try
                Result = wClient.UploadString(URL, Data)
                Return Result
            Catch ex2 As Exception
            End Try
        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Reinterprets the raw bytes as 16-bit samples in machine byte order. An odd length such as 3
    ''' bytes gives Ceiling(1.5) = 2 shorts (4 bytes), and the last short gets only its first byte
    ''' copied, with the rest left at zero.
    ''' </summary>
    Public Function ConvertBytesToShorts(Bytes As Byte()) As Int16()
        ' every two bytes is a new sample
        ' make a short array of half the bytes length
        ' and keep half the sample rate
        Dim shorts = New Int16(Math.Ceiling(Bytes.Length / 2) - 1) {}

        ' block copy the data across
        Buffer.BlockCopy(Bytes, 0, shorts, 0, Bytes.Length)

        Return shorts
    End Function

    ''' <summary>
    ''' The inverse of ConvertBytesToShorts. Each short becomes two bytes in machine byte order, so
    ''' 3 shorts give 6 bytes.
    ''' </summary>
    Public Function ConvertShortsToBytes(Shorts As Short()) As Byte()
        ' per every 1 new sample (short) create two bytes
        ' make a new byte array of twice the sample length (short length)
        Dim bytes = New Byte(Shorts.Length * 2 - 1) {}

        ' block copy the data across
        Buffer.BlockCopy(Shorts, 0, bytes, 0, bytes.Length)

        Return bytes
    End Function

    ''' <summary>
    ''' Compares two arrays element by element after a length check. Unlike ArraysEqual, it does no
    ''' reference or Nothing check first.
    ''' </summary>
    Public Function CompareByteArrays(ArrayA As Byte(), ArrayB As Byte()) As Boolean
        'Quick check
        If ArrayA.Length <> ArrayB.Length Then Return False

        For index As Integer = 0 To ArrayA.Length - 1
            If ArrayA(index) <> ArrayB(index) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Scales Input by Level and then clamps the result into the Short range, so Input 0.5 with
    ''' Level 70000 gives 35000 and is clamped to 32767. Convert.ToInt16 rounds halves to even, so
    ''' 2.5 becomes 2. NaN passes both clamps, makes Convert throw, and so returns 0.
    ''' </summary>
    Public Function LimitShort1(Input As Double, Level As Double) As Short
        Dim result As Double = (Input * Level)

        If result < Short.MinValue Then result = Short.MinValue
        If result > Short.MaxValue Then result = Short.MaxValue
        Try
            Return Convert.ToInt16(result)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same clamp and round-to-even rule as LimitShort1, without the scaling step. NaN returns 0.
    ''' </summary>
    Public Function LimitShort3(Input As Double) As Short
        If Input < Short.MinValue Then Input = Short.MinValue
        If Input > Short.MaxValue Then Input = Short.MaxValue
        Try
            Return Convert.ToInt16(Input)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Counts overlapping, case-insensitive matches by testing Search at every 1-based position.
    ''' "aaa" with "aa" matches at positions 1 and 2, giving 2. A Nothing argument throws inside the
    ''' Try and returns 0.
    ''' </summary>
    Public Function CountChar(instr1 As String, ByVal Search As String) As Integer
        Try
            Dim NumberFound As Integer
            Dim counter As Integer
            For counter = 1 To instr1.Length
                If (Mid(instr1, counter, Search.Length)) = Search Then
                    NumberFound += 1
                End If
            Next counter
            Return NumberFound
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Formats only the time part, using the 12- or 24-hour pattern from GetTimeFormat.
    ''' </summary>
    Public Function GetCurrentTime(NowDateTime As Date) As String
        Return Format(NowDateTime, GetTimeFormat())
    End Function

    Public Function GetCurrentDateTime(Spaces As Integer, NowDateTime As Date) As String
        Return Format(NowDateTime, MonthDayYearFormat) & Space(Spaces) & Format(NowDateTime, GetTimeFormat())
    End Function

    Public Function GetCurrentDateTime(Spaces As Integer) As String
        Dim dt As DateTime = Now
        Return Format(dt, MonthDayYearFormat) & Space(Spaces) & Format(dt, GetTimeFormat())
    End Function

    ''' <summary>
    ''' DateOnly and TimeOnly return one part each. Any other value gives the date, one space and
    ''' the time, taken from a single Now reading so the two parts match.
    ''' </summary>
    Public Function GetCurrentDateTime(DateTimeType As CurrentDateTimeType) As String
        Dim dt As DateTime = Now
        Select Case DateTimeType
            Case CurrentDateTimeType.DateOnly
                Return Format(dt, MonthDayYearFormat)
            Case CurrentDateTimeType.TimeOnly
                Return Format(dt, GetTimeFormat())
            Case Else
                Return GetCurrentDateTime(1, dt)
        End Select
    End Function

    Public Function GetTimeFormat() As String
        ' MilitaryTime picks the pattern, so 13:05:09 prints as "13:05:09" or as "1:05:09 PM".
        Return IIf(MilitaryTime, "HH:mm:ss", "h:mm:ss tt").ToString()
    End Function

    ''' <summary>
    ''' Fills a space-padded buffer of the reported title length, passing one more than that length
    ''' to leave room for the terminating null. It trims the padding, so a window with no title
    ''' gives an empty string.
    ''' </summary>
    Public Function GetWindowTitle(Hwnd As IntPtr) As String
        Dim windowTitle As New String(" "c, GetWindowTextLength(Hwnd))
        GetWindowText(Hwnd, windowTitle, windowTitle.Length + 1)
        Return windowTitle.Trim
    End Function

    ''' <summary>
    ''' Meant for KeyPress handlers, where True means the key should be rejected. Digits and
    ''' backspace (code 8) are allowed. Ctrl+A, C, V, X, Y and Z (codes 1, 3, 22, 24, 25, 26) make
    ''' AllowedWindowsShortCuts return False, so those shortcuts are never rejected here.
    ''' </summary>
    Public Function TextBoxNumbersOnly(e As KeyPressEventArgs) As Boolean
        If AllowedWindowsShortCuts(e) = False Then Return False

        If Char.IsDigit(e.KeyChar) = False AndAlso Asc(e.KeyChar) <> 8 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Elapsed time since Now1, as hh:mm:ss with a day count put in front once a full day has
    ''' passed. 2h 3m 4s gives "02:03:04", and 1d 2h 3m 4s gives "1:02:03:04".
    ''' </summary>
    Public Function FormatDuration(Now1 As Date) As String
        Dim diff = DateAndTime.Now().Subtract(Now1)
        Dim dur As String
        If diff.Days = 0 Then
            dur = CStr(diff.Hours).PadLeft(2, "0"c) & ":" & CStr(diff.Minutes).PadLeft(2, "0"c) & ":" & CStr(diff.Seconds).PadLeft(2, "0"c)
        Else
            dur = diff.Days & ":" & CStr(diff.Hours).PadLeft(2, "0"c) & ":" & CStr(diff.Minutes).PadLeft(2, "0"c) & ":" & CStr(diff.Seconds).PadLeft(2, "0"c)
        End If

        Return dur
    End Function

    ''' <summary>
    ''' Returns a new array holding a followed by b. The inputs are not changed.
    ''' </summary>
    Public Function CombineBytes(a As Byte(), b As Byte()) As Byte()
        Dim c(a.Length + b.Length - 1) As Byte
        Buffer.BlockCopy(a, 0, c, 0, a.Length)
        Buffer.BlockCopy(b, 0, c, a.Length, b.Length)
        Return c
    End Function

    ''' <summary>
    ''' c(a.Length) declares a.Length + 1 elements, which leaves exactly one slot at the end for b.
    ''' </summary>
    Public Function CombineBytes(a As Byte(), b As Byte) As Byte()
        Dim c(a.Length) As Byte
        Buffer.BlockCopy(a, 0, c, 0, a.Length)
        c(c.Length - 1) = b
        Return c
    End Function

    ''' <summary>
    ''' Splices b into a at Position, so a = {1,2,3}, b = {9} and Position 1 give {1,9,2,3}.
    ''' Position must lie between 0 and a.Length.
    ''' </summary>
    Public Function InsertBytes(a As Byte(), b As Byte(), Position As Integer) As Byte()
        Dim c(a.Length + b.Length - 1) As Byte
        Buffer.BlockCopy(a, 0, c, 0, Position)
        Buffer.BlockCopy(b, 0, c, Position, b.Length)
        Buffer.BlockCopy(a, Position, c, Position + b.Length, a.Length - Position)
        Return c
    End Function

    ''' <summary>
    ''' The same reference, including two Nothings, counts as equal. A single Nothing or a length
    ''' difference counts as unequal before any bytes are compared.
    ''' </summary>
    Public Function ArraysEqual(First As Byte(), Second As Byte()) As Boolean
        If First Is Second Then
            Return True
        End If
        If First Is Nothing OrElse Second Is Nothing Then
            Return False
        End If
        If First.Length <> Second.Length Then
            Return False
        End If

        For i = 0 To First.Length - 1
            If First(i) <> Second(i) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' n And (n - 1) clears the lowest set bit, so the result is zero only when one bit is set: 8
    ''' And 7 = 0. The n &gt; 1 test makes 1, 0 and negatives return False.
    ''' </summary>
    Public Function IsPowerOfTwo(n As Integer) As Boolean
        Return (n > 1) AndAlso ((n And (n - 1)) = 0)
    End Function

    ''' <summary>
    ''' Counts how many right shifts it takes to reach zero, which equals the number of significant
    ''' bits. So 8 (binary 1000) gives 4, 7 gives 3, and 0 or any negative gives 0.
    ''' </summary>
    Public Function Log2(n As Integer) As Integer
        Dim count As Integer = 0
        While n > 0
            count += 1
            n >>= 1
        End While
        Return count
    End Function

    Public Sub SetFormIcon(form As Form)
        form.Icon = IconNonActivity
    End Sub

    ''' <summary>
    ''' On Windows with major version 6 or higher, it asks the shell for the known folder with the
    ''' given ID. A return value of 0 is success, and the string the shell allocated must be freed
    ''' with FreeCoTaskMem after copying.
    ''' </summary>
    Public Function GetDownloadsPath() As String
        If Environment.OSVersion.Version.Major >= 6 Then
            Dim ptr As IntPtr
            If SHGetKnownFolderPath(New Guid("374DE290-123F-4565-9164-39C4925E467B"),
                   0, IntPtr.Zero, ptr) = 0 Then
                Dim folderPath As String = Runtime.InteropServices.Marshal.PtrToStringUni(ptr)
                Runtime.InteropServices.Marshal.FreeCoTaskMem(ptr)
                Return folderPath
            End If
        End If
        ' Fallback: a "Downloads" folder next to the Documents folder, that is, inside Documents'
        ' parent directory.
        Return Path.Combine(Path.GetDirectoryName(Environment.GetFolderPath(Environment.SpecialFolder.Personal)), "Downloads")
    End Function

    ''' <summary>
    ''' While the scanner shows activity, prefers the talk group and then the frequency. Otherwise
    ''' it returns an empty string.
    ''' </summary>
    Public Function GetFreqTGID() As String
        Dim S As String = String.Empty
        If ScannerData1.Activity Then
            If ScannerData1.TalkGroup <> String.Empty Then
                S = ScannerData1.TalkGroup
            ElseIf ScannerData1.Frequency <> String.Empty Then
                S = ScannerData1.Frequency
            End If
        End If
        Return S
    End Function

    ''' <summary>
    ''' Same as GetFreqTGID except that the frequency has the DMR slot appended. This is the form
    ''' the %FT metadata token uses.
    ''' </summary>
    Public Function GetFreqTGID1() As String
        Dim S As String = String.Empty

        If ScannerData1.Activity Then
            If ScannerData1.TalkGroup <> String.Empty Then
                S = ScannerData1.TalkGroup
            ElseIf ScannerData1.Frequency <> String.Empty Then
                S = ScannerData1.Frequency & ScannerData1.DMRSlot
            End If
        End If

        Return S
    End Function

    ''' <summary>
    ''' Rebuilds the port list as bare numbers: "COM3" becomes "3", and duplicates are dropped
    ''' before sorting. "None" always comes first, and "URL" is added only for the three radio types
    ''' listed. The previous text is reselected if it is still listed, otherwise "None" is selected.
    ''' </summary>
    Public Sub GetComPorts(c As ComboBox)
        Dim CurrentComPort = c.Text
        Dim StrColl As New ArrayList
        c.Items.Clear()
        Dim Str = SerialPort.GetPortNames()
        For Each ch In Str
            ch = Regex.Replace(ch, "[^0-9]", String.Empty)
            If StrColl.Contains(ch) = False Then StrColl.Add(ch)
        Next

        StrColl.Sort(New ArrayListComparer)
        c.Items.Add("None")
        For Each C1 As String In StrColl
            c.Items.Add(C1)
        Next

        Select Case _RadioType
            Case RadioType.BCD536HP, RadioType.SDS200, RadioType.SDS200E
                c.Items.Add("URL")
        End Select

        ' Items.IndexOf is used instead of a string =, so this match is exact and does not follow
        ' Option Compare Text.
        If c.Items.IndexOf(CurrentComPort) > -1 Then
            c.SelectedIndex = c.Items.IndexOf(CurrentComPort)
        End If
        If c.SelectedIndex = -1 Then
            c.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Treats a successful opening of a read stream to a public site as proof of a connection. Any
    ''' exception, including a timeout, gives False.
    ''' </summary>
    Public Function IsInternetConnection() As Boolean
        Try
            Using wc As New MyWebClient()
                Using stream = wc.OpenRead("https://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Splits loosely on commas and colons instead of parsing JSON, and takes the token after the
    ''' last one containing "listeners". So {"listeners":5} gives "5" once the "}" is removed. With
    ''' no such token it returns "0".
    ''' </summary>
    Public Function ParseJSONListenersCount(Instr As String) As String
        Dim S As String() = Instr.Split(New String() {",", ":"}, StringSplitOptions.None)
        Dim listenerCnt As String = "0"
        For i As Integer = 0 To S.Length - 1
            Dim s1 As String = S(i).ToLower
            If s1.Contains("listeners") Then
                If i + 1 < S.Length Then
                    listenerCnt = S(i + 1).Replace("}", String.Empty)
                End If
            End If
        Next
        Return listenerCnt
    End Function

    ''' <summary>
    ''' Returns the OS full name with the "Microsoft " prefix removed, or an empty string if reading
    ''' it throws.
    ''' </summary>
    Public Function GetWindowsVersion() As String
        Dim osName = String.Empty
        Dim push = String.Empty
        Dim aqua = String.Empty
        Try
            osName = My.Computer.Info.OSFullName
            osName = osName.Replace("Microsoft ", String.Empty)
            osName = osName.Trim
        Catch ex As Exception

        End Try
        Return osName
    End Function

    Public Function IsAdministrator() As Boolean
        ' get current user and create a windows principal
        Dim user = WindowsIdentity.GetCurrent()
        Dim principal = New WindowsPrincipal(user)

        ' check if user in Administrator role
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

    ''' <summary>
    ''' Replaces every character whose code is outside 32 to 126 with a space, except LF (10) and CR
    ''' (13), which are kept. Line breaks survive while other control and non-ASCII characters do
    ''' not.
    ''' </summary>
    Public Function CleanASCII_2(Str As String) As String
        Dim Build As New StringBuilder
        For Each C As Char In Str
            Select Case Asc(C)
                Case Is <= 31, Is >= 127
                    Select Case Asc(C)
                        Case 10, 13
                        Case Else
                            C = " "
                    End Select
            End Select
            Build.Append(C)
        Next
        Return Build.ToString
    End Function

    ''' <summary>
    ''' Returns False for the control codes that Ctrl+A, C, V, X, Y and Z produce, so callers can
    ''' let those editing shortcuts through.
    ''' </summary>
    Public Function AllowedWindowsShortCuts(e As KeyPressEventArgs) As Boolean
        Select Case Asc(e.KeyChar)
            Case 1, 3, 22, 24, 25, 26
                Return False
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Pulls the form back inside the primary screen's working area. The left and top checks run
    ''' first, and then the right and bottom checks, which win if the form is larger than the area.
    ''' </summary>
    Public Sub CheckFormLocation(frm As Form)
        If frm.Location.X < 0 Then
            frm.Left = 0
        End If
        If frm.Location.Y < 0 Then
            frm.Top = 0
        End If
        If frm.Location.X + frm.Width > My.Computer.Screen.WorkingArea.Width Then
            frm.Left = My.Computer.Screen.WorkingArea.Width - frm.Width
        End If
        If frm.Location.Y + frm.Height > My.Computer.Screen.WorkingArea.Height Then
            frm.Top = My.Computer.Screen.WorkingArea.Height - frm.Height
        End If
    End Sub

    ''' <summary>
    ''' Returns {IPv4, IPv6} for adapters that are up and have a gateway other than 0.0.0.0. When
    ''' several addresses qualify, the last one of each family wins. Either entry stays empty if
    ''' none is found or if enumeration throws.
    ''' </summary>
    Public Function GetLocalIP() As String()
        Dim ipv4 = String.Empty
        Dim ipv6 = String.Empty

        Try
            Dim nics() = NetworkInterface.GetAllNetworkInterfaces()
            For Each adapter As NetworkInterface In nics
                For Each gateway As GatewayIPAddressInformation In adapter.GetIPProperties().GatewayAddresses
                    ' "And" evaluates both sides. The "Up" test is a string comparison, so it
                    ' follows Option Compare Text.
                    If gateway.Address.ToString <> "0.0.0.0" And adapter.OperationalStatus.ToString = "Up" Then
                        ' ip address(es)
                        For Each unicastipaddressinformation As UnicastIPAddressInformation In adapter.GetIPProperties().UnicastAddresses
                            If unicastipaddressinformation.Address.AddressFamily = AddressFamily.InterNetwork Then ipv4 = unicastipaddressinformation.Address.ToString()
                            If unicastipaddressinformation.Address.AddressFamily = AddressFamily.InterNetworkV6 Then ipv6 = unicastipaddressinformation.Address.ToString()
                        Next
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
        Return {ipv4, ipv6}
    End Function

    Public Function FormatIPAddress(InStr As String) As String
        Try
            If InStr.Contains("::ffff:") Then
                InStr = InStr.Replace("[", String.Empty).Replace("]", String.Empty).Replace("::ffff:", String.Empty)
            End If
            ' Removes a zone index up to the closing bracket, so "[fe80::1%12]:80" becomes
            ' "[fe80::1]:80". If an exception occurs, the text as changed so far is returned.
            Dim Pos1 = InStr.LastIndexOf("%")
            Dim Pos2 = InStr.LastIndexOf("]")
            If Pos1 > 0 Then
                InStr = InStr.Substring(0, Pos1) & InStr.Substring(Pos2)
            End If
        Catch ex As Exception

        End Try
        Return InStr
    End Function

    ''' <summary>
    ''' Returns the key with the largest positive value. On a tie the first key seen is kept. An
    ''' empty dictionary, or one with no value above 0, gives an empty string.
    ''' </summary>
    Public Function GetBackLightColor(Dictionary As Dictionary(Of String, Long)) As String
        Dim Val = 0L
        Dim Result As String = String.Empty
        For Each Entry In Dictionary
            If Entry.Value > Val Then
                Result = Entry.Key
                Val = Entry.Value
            End If
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Baseline for GetCpuPercentage: the wall-clock time and process CPU time of the previous
    ''' call. It is shared across calls whatever Process is passed.
    ''' </summary>
    Dim cpuDateTime As DateTime
    Dim initialized As Boolean = False
    Dim cpuTotaltime As TimeSpan

    ''' <summary>
    ''' The first call only records the baseline and returns 0. Later calls return the CPU time used
    ''' since the previous call, divided by the wall time and by the core count, as a percentage.
    ''' 500 ms of CPU over 1000 ms on 4 cores gives 12.5, which CInt rounds to even as 12.
    ''' </summary>
    Public Function GetCpuPercentage(Process As Process) As Integer
        If Not initialized Then
            cpuTotaltime = Process.TotalProcessorTime
            cpuDateTime = DateTime.Now
            initialized = True
        Else
            Dim currentCpuDateTime As DateTime = DateTime.Now
            Dim elapsedTime As TimeSpan = currentCpuDateTime - cpuDateTime

            Dim currentCpuTotaltime As TimeSpan = Process.TotalProcessorTime
            Dim elapsedCpuTime As TimeSpan = currentCpuTotaltime - cpuTotaltime
            cpuTotaltime = Process.TotalProcessorTime
            cpuDateTime = DateTime.Now
            If elapsedTime.TotalMilliseconds > 0 Then
                Return CInt(elapsedCpuTime.TotalMilliseconds / elapsedTime.TotalMilliseconds / Environment.ProcessorCount * 100.0)
            End If
        End If

        Return 0
    End Function

    ''' <summary>
    ''' State kept between GetMetaData calls: the last active metadata texts, so they can stay on
    ''' screen while idle, and the cached window handle with the program path it was found for.
    ''' </summary>
    Dim mdStr1 As String
    Dim mdStr2 As String
    Dim mdProcessPath As String
    Dim mdHWnd1 As IntPtr

    ''' <summary>
    ''' Builds the current metadata text from the source chosen by MetaDataSource: 1 for scanner
    ''' data, 2 for another program's window title, 3 for a file. It then cleans the text and
    ''' publishes it twice, once as Str1 (SC) and once as Str2 (WS).
    ''' </summary>
    Public Sub GetMetaData()
        ' Reentry guard. A call made while another is still running returns at once, and every
        ' path out, including the early exits, sets the counter back to 0.
        If ThreadRunning_GetMetaData > 0 Then
            Exit Sub
        End If

        ThreadRunning_GetMetaData += 1

        Dim Str1 As String = String.Empty
        Dim Str2 As String = String.Empty
        Try
            Select Case MetaDataSource
                Case 1
                    If ScannerData1.Activity Then
                        Dim strRSSI = If(RssiMeterBars = False, ScannerData1.Rssi1, ScannerData1.Rssi2)
                        ' String.Replace is ordinal and applied in sequence, so longer tokens must
                        ' come before their prefixes. %FT and %FA go before %F, %TG before %T, %SI
                        ' before %S, and %CL before %C. Otherwise "%FT" would become the frequency
                        ' followed by a literal "T".
                        Str1 = MetadataCustomFormat.Replace("%FT", GetFreqTGID1).Replace("%TG", ScannerData1.TalkGroup).Replace("%L2", ScannerData1.SystemName).Replace("%L1", ScannerData1.ChannelName).Replace("%FA", ScannerData1.FavoriteName).Replace("%SI", ScannerData1.SiteName).Replace("%S", ScannerData1.SystemName).Replace("%G", ScannerData1.GroupName).Replace("%B", ScannerData1.GroupName).Replace("%DE", ScannerData1.GroupName).Replace("%CL", CurrentListenersSC.ToString).Replace("%C", ScannerData1.ChannelName).Replace("%F", ScannerData1.Frequency & ScannerData1.DMRSlot).Replace("%T", ScannerData1.Tone).Replace("%MD", ScannerData1.Modulation).Replace("%R", strRSSI).Replace("%U1", ScannerData1.UID1).Replace("%U2", ScannerData1.UID2).Replace("%U3", ScannerData1.UID3)
                        ' Same template as Str1. The only difference is that %CL takes
                        ' CurrentListenersWS instead of CurrentListenersSC.
                        Str2 = MetadataCustomFormat.Replace("%FT", GetFreqTGID1).Replace("%TG", ScannerData1.TalkGroup).Replace("%L2", ScannerData1.SystemName).Replace("%L1", ScannerData1.ChannelName).Replace("%FA", ScannerData1.FavoriteName).Replace("%SI", ScannerData1.SiteName).Replace("%S", ScannerData1.SystemName).Replace("%G", ScannerData1.GroupName).Replace("%B", ScannerData1.GroupName).Replace("%DE", ScannerData1.GroupName).Replace("%CL", CurrentListenersWS.ToString).Replace("%C", ScannerData1.ChannelName).Replace("%F", ScannerData1.Frequency & ScannerData1.DMRSlot).Replace("%T", ScannerData1.Tone).Replace("%MD", ScannerData1.Modulation).Replace("%R", strRSSI).Replace("%U1", ScannerData1.UID1).Replace("%U2", ScannerData1.UID2).Replace("%U3", ScannerData1.UID3)

                        If BroadcastLockoutFlagSC Then
                            Str1 = "Broadcast Lockout"
                        End If
                        If BroadcastLockoutFlagWS Then
                            Str2 = "Broadcast Lockout"
                        End If
                        mdStr1 = Str1
                        mdStr2 = Str2
                    Else
                        ' With no activity, either the last active texts are kept or both outputs
                        ' show the fixed scanning tag.
                        If MetaDataShowScanningTag = False Then
                            Str1 = mdStr1
                            Str2 = mdStr2
                        Else
                            Str1 = MetaDataScanningTag
                            Str2 = MetaDataScanningTag
                        End If
                    End If

                Case 2
                    If (MetaDataOtherProgramLocation Is Nothing) OrElse (MetaDataOtherProgramLocation.Trim = String.Empty) Then
                        ThreadRunning_GetMetaData = 0
                        Exit Sub
                    End If
                    'Try to get the process id
                    If mdProcessPath <> MetaDataOtherProgramLocation OrElse mdHWnd1 = IntPtr.Zero Then
                        Try
                            mdHWnd1 = GetProcessIDFromFileName(MetaDataOtherProgramLocation)
                        Catch : End Try
                    End If
                    mdProcessPath = MetaDataOtherProgramLocation

                    If mdHWnd1 = IntPtr.Zero Then
                        ' When no matching window is found, the location setting is cleared, so
                        ' later calls stop at the empty-location check above instead of searching
                        ' again.
                        MetaDataOtherProgramLocation = String.Empty
                        ThreadRunning_GetMetaData = 0
                        Exit Sub
                    End If

                    Str1 = GetWindowTitle(mdHWnd1)
                    Str2 = Str1
                Case 3
                    If File.Exists(MetaDataFile) Then
                        Try
                            ' File options: 0 reads the whole file, 1 reads the first line, and 2
                            ' keeps reading to the end and keeps the last line.
                            ' FileShare.ReadWrite lets another program keep the file open for
                            ' writing while it is read.
                            Select Case MetaDataFileOption
                                Case 0
                                    Using fs As New FileStream(MetaDataFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                                        Using sr As New StreamReader(fs)
                                            Str1 = sr.ReadToEnd
                                        End Using
                                    End Using
                                Case 1
                                    Using fs As New FileStream(MetaDataFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                                        Using sr As New StreamReader(fs)
                                            Str1 = sr.ReadLine
                                        End Using
                                    End Using
                                Case 2
                                    Using fs As New FileStream(MetaDataFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                                        Using sr As New StreamReader(fs)
                                            Do Until sr.EndOfStream
                                                Str1 = sr.ReadLine
                                            Loop
                                        End Using
                                    End Using
                            End Select
                            Str2 = Str1
                        Catch ex As Exception
                        End Try
                    End If
            End Select

            If Str1 Is Nothing Then Str1 = String.Empty
            ' VB Replace with CompareMethod.Text removes every occurrence of the filter regardless
            ' of case. The repeated Nothing checks are there because Replace and Mid can return
            ' Nothing for empty input.
            If Not String.IsNullOrEmpty(MetaDataFilter) Then Str1 = Replace(Str1, MetaDataFilter, String.Empty,, , CompareMethod.Text)
            If Str1 Is Nothing Then Str1 = String.Empty
            ' LF is removed and CR becomes a space, so "a\r\nb" becomes "a b". The result is then
            ' cut to its first 100 characters.
            Str1 = Mid(Str1.Replace(Chr(10), String.Empty).Replace(Chr(13), " "), 1, 100)
            If Str1 Is Nothing Then Str1 = String.Empty
            fMain.Label54.Text = Str1
            MetaDataWebPageSC = Str1
            MetaDataBytesSC = GetMetaDataBytes(Str1)

            If Str2 Is Nothing Then Str2 = String.Empty
            If Not String.IsNullOrEmpty(MetaDataFilter) Then Str2 = Replace(Str2, MetaDataFilter, String.Empty,, , CompareMethod.Text)
            If Str2 Is Nothing Then Str2 = String.Empty
            Str2 = Mid(Str2.Replace(Chr(10), String.Empty).Replace(Chr(13), " "), 1, 100)
            If Str2 Is Nothing Then Str2 = String.Empty
            fMain.Label24.Text = Str2
            MetaDataWebPageWS = Str2
            MetaDataBytesWS = GetMetaDataBytes(Str2)

            If FrmSelectMetadata1 IsNot Nothing Then FrmSelectMetadata1.Label57.Text = Str1
            If FrmSelectMetadata1 IsNot Nothing Then FrmSelectMetadata1.Label54.Text = Str2
        Catch ex As Exception
            ' Any failure publishes empty text. GetMetaDataBytes still produces a valid block
            ' holding a single space.
            MetaDataWebPageSC = String.Empty
            MetaDataBytesSC = GetMetaDataBytes(String.Empty)

            MetaDataWebPageWS = String.Empty
            MetaDataBytesWS = GetMetaDataBytes(String.Empty)
        End Try
        ThreadRunning_GetMetaData = 0
    End Sub

    ''' <summary>
    ''' Returns the main window handle, not a process ID, of the first visible, responding process
    ''' with a non-empty title whose executable path equals InFileName. The comparison is
    ''' case-insensitive under Option Compare Text. The program's own window is skipped.
    ''' </summary>
    Private Function GetProcessIDFromFileName(InFileName As String) As IntPtr
        Dim pProcessHwnd As IntPtr
        Dim formIntPtr = fMain.Handle

        ' get a list of open windows
        For Each proc In Process.GetProcesses()
            If proc.MainWindowTitle = String.Empty OrElse Not proc.Responding Then Continue For
            pProcessHwnd = proc.MainWindowHandle

            ' check if window is valid
            ' skip this application's window
            If pProcessHwnd = IntPtr.Zero OrElse Not IsWindowVisible(pProcessHwnd) OrElse pProcessHwnd = formIntPtr Then Continue For

            ' check if a window title exists
            Dim strWindowTitle = GetWindowTitle(pProcessHwnd)
            If strWindowTitle = String.Empty Then
                Continue For
            End If

            'Get the file name
            Dim strFileName = String.Empty
            Try
                strFileName = proc.MainModule.FileName
            Catch ex As Exception
                Try
                    ' Fallback when reading MainModule throws: asks WMI for the process's
                    ' executable path and strips any quotes.
                    Dim q = New ManagementObjectSearcher("SELECT * FROM Win32_Process WHERE ProcessId  = " & proc.Id)
                    For Each item As ManagementObject In q.Get()
                        strFileName = item("ExecutablePath").ToString.Replace(Chr(34), String.Empty)
                    Next
                Catch ex1 As Exception
                End Try
            End Try
            If InFileName = strFileName Then
                Return pProcessHwnd
            End If
        Next

        Return IntPtr.Zero
    End Function

    ''' <summary>
    ''' Adds one entry to ProgramList for each visible, titled, responding window other than Handle
    ''' whose executable path can be found. Each entry holds a 20x20 icon, a description, the title,
    ''' the path and the handle. An exception for one process skips only that process.
    ''' </summary>
    Public Sub GetProcesses(Handle As IntPtr, ProgramList As List(Of ProgramData))
        Dim procHandle As IntPtr
        Dim strWindowTitle As String
        Dim strFileName As String
        Dim strProgramDescription As String
        Dim StrProgramDescription1 As String
        Dim strProductName As String

        For Each proc In Process.GetProcesses()
            Try
                If proc.MainWindowTitle = String.Empty OrElse Not proc.Responding Then
                    Continue For
                End If

                procHandle = proc.MainWindowHandle
                If procHandle = IntPtr.Zero OrElse Not IsWindowVisible(procHandle) OrElse procHandle = Handle Then
                    Continue For
                End If

                strWindowTitle = GetWindowTitle(procHandle)
                If strWindowTitle = String.Empty Then
                    Continue For
                End If

                strFileName = String.Empty
                strProgramDescription = String.Empty
                strProductName = String.Empty

                Try
                    strFileName = proc.MainModule.FileName
                Catch ex As Exception
                    Try
                        Dim q = New ManagementObjectSearcher("SELECT * FROM Win32_Process WHERE ProcessId  = " & proc.Id)
                        For Each item As ManagementObject In q.Get()
                            If item("ExecutablePath") IsNot Nothing Then
                                strFileName = item("ExecutablePath").ToString.Replace(Chr(34), String.Empty)
                            End If
                        Next
                    Catch ex1 As Exception

                    End Try
                End Try

                If strFileName <> String.Empty Then
                    Try
                        strProgramDescription = FileVersionInfo.GetVersionInfo(strFileName).FileDescription
                    Catch ex As Exception
                    End Try
                    Try
                        strProductName = FileVersionInfo.GetVersionInfo(strFileName).ProductName
                    Catch ex As Exception
                    End Try

                    ' The description falls back in order: file description, then product name,
                    ' then process name.
                    If strProgramDescription <> String.Empty Then
                        StrProgramDescription1 = strProgramDescription
                    ElseIf strProductName <> String.Empty Then
                        StrProgramDescription1 = strProductName
                    Else
                        StrProgramDescription1 = proc.ProcessName
                    End If

                    Dim fileIcon = Icon.ExtractAssociatedIcon(strFileName)
                    Using bitmap As New Bitmap(fileIcon.ToBitmap, 20, 20)
                        ProgramList.Add(New ProgramData(Icon.FromHandle(bitmap.GetHicon), StrProgramDescription1, strWindowTitle, strFileName, procHandle))
                    End Using
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Wraps the text as StreamTitle='...'; and puts a length byte in front: the block size divided
    ''' by 16. The text is padded with NULs to that size. "abc" gives an 18-character string, and
    ''' CInt(18 / 16) + 1 = 2, so the result is 1 + 32 bytes. Even with CInt's rounding, the +1
    ''' always leaves room for the full string.
    ''' </summary>
    Private Function GetMetaDataBytes(Build As String) As Byte()
        Dim mdS = Build
        If String.IsNullOrEmpty(mdS) Then
            mdS = " "
        End If
        mdS = "StreamTitle='" & mdS & "';"
        Dim mdSLen As Integer = CInt(mdS.Length / 16) + 1
        ' Encoding.ASCII turns any non-ASCII character into "?". GetMetaData's 100-character cap
        ' keeps the length byte at 8 or less.
        Dim mdBuf() As Byte = Encoding.ASCII.GetBytes(Chr(mdSLen) & mdS.PadRight(mdSLen * 16, ControlChars.NullChar))
        Return mdBuf
    End Function

    ''' <summary>
    ''' Unpacks the DWM colorization value as ARGB, alpha in the top byte. If the call throws, it
    ''' returns the fixed opaque color (0, 120, 215).
    ''' </summary>
    Public Function GetWindowsAccentColor() As Color
        Try

            Dim colorizationParams As New DWMCOLORIZATIONPARAMS()
            DwmGetColorizationParameters(colorizationParams)

            Dim colorizationColor As UInteger = colorizationParams.ColorizationColor
            Dim Alpha As Byte = (colorizationColor >> 24) And &HFF
            Dim red As Byte = (colorizationColor >> 16) And &HFF
            Dim green As Byte = (colorizationColor >> 8) And &HFF
            Dim blue As Byte = (colorizationColor >> 0) And &HFF

            Return Color.FromArgb(Alpha, red, green, blue)
        Catch ex As Exception
            Return Color.FromArgb(0, 120, 215)
        End Try
    End Function

    ''' <summary>
    ''' Checks whether one of the grid's own child controls is a visible vertical scroll bar.
    ''' </summary>
    Public Function IsDataGridViewVScrollBarVisible(DGV As DataGridView) As Boolean
        For Each C As Control In DGV.Controls
            If TypeOf C Is VScrollBar Then
                If C.Visible Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Fills a rounded rectangle whose corner arcs have the given Diameter. r2 is a square that is
    ''' moved to each corner in turn, and the straight edges join the arcs. The path and brush are
    ''' disposed here after the fill.
    ''' </summary>
    Public Sub DrawRoundedRectangle(g As Graphics, Color As Color, X As Integer, Y As Integer, Width As Integer, Height As Integer, Diameter As Integer)
        Dim gp = New GraphicsPath(FillMode.Winding)
        Dim b As New SolidBrush(Color)
        Dim r1 = New RectangleF(X, Y, Width, Height)
        Dim r2 = New RectangleF(r1.Location, New SizeF(Diameter, Diameter))

        gp.AddArc(r2, 180, 90) ' Top Left corner
        gp.AddLine(X + CInt(Diameter / 2), Y, X + Width - CInt(Diameter / 2), Y) ' Line From Top Left To Top Right
        r2.X = r1.Right - Diameter
        gp.AddArc(r2, 270, 90) ' Top Right corner
        gp.AddLine(X + Width, Y + CInt(Diameter / 2), X + Width, Y + Height - CInt(Diameter / 2)) ' Line From Top Right To Bottom Right
        r2.Y = r1.Bottom - Diameter
        gp.AddArc(r2, 0, 90) ' Bottom Right corner
        gp.AddLine(X + CInt(Diameter / 2), Y + Height, X + Width - CInt(Diameter / 2), Y + Height) ' Line From Bottom Right To Bottom Left
        r2.X = r1.Left
        gp.AddArc(r2, 90, 90) ' Bottom Left corner
        gp.AddLine(X, Y + CInt(Diameter / 2), X, Y + Height - CInt(Diameter / 2)) ' Line From Bottom Left To Top Left
        g.FillPath(b, gp)
        gp.Dispose()
        b.Dispose()
    End Sub

    ''' <summary>
    ''' Returns an outline path with corners of the given radius, so each arc box is 2 × radius
    ''' square. AddArc connects each arc to the previous one with a straight edge, and CloseFigure
    ''' adds the last edge. The caller owns and must dispose the returned path.
    ''' </summary>
    Public Function DrawRoundedRectangle(X As Integer, Y As Integer, Width As Integer, Height As Integer, radius As Integer) As GraphicsPath
        Dim r = New Rectangle(X, Y, Width, Height)
        Dim d = radius * 2
        Dim arcSize = New Size(d, d)
        Dim arc = New Rectangle(r.Location, arcSize)
        Dim roundedPath = New GraphicsPath

        ' A radius of 0 would give zero-size arcs, so a plain rectangle is used instead.
        If radius = 0 Then
            roundedPath.AddRectangle(r)
            Return roundedPath
        End If

        ' top left arc
        roundedPath.AddArc(arc, 180, 90)

        ' top right arc
        arc.X = r.Right - d
        roundedPath.AddArc(arc, 270, 90)

        ' bottom right arc
        arc.Y = r.Bottom - d
        roundedPath.AddArc(arc, 0, 90)

        ' bottom left arc
        arc.X = r.Left
        roundedPath.AddArc(arc, 90, 90)

        roundedPath.CloseFigure()
        Return roundedPath
    End Function

    ''' <summary>
    ''' True when the running executable's path contains devenv.exe, with the comparison ignoring
    ''' case.
    ''' </summary>
    Public Function IsDesignMode() As Boolean
        Return If(Application.ExecutablePath.IndexOf("devenv.exe",
            StringComparison.OrdinalIgnoreCase) < 0,
            False, True)
    End Function

    ''' <summary>
    ''' Below 1024 the size is shown in bytes, and otherwise in rounded whole KB with group
    ''' separators. 1536 gives "2 KB", and 1,500,000 gives "1,465 KB".
    ''' </summary>
    Public Function ConvertStringBytes(Size As Long) As String
        Dim kbSize As Long = 1024 '         kilobyte=1024^1 byte
        If Size < kbSize Then '                 Size< 1024
            Return Size.ToString() & " B"
        Else '                                  Size>=1024
            Return (Size / kbSize).ToString("###,###") & " KB"
        End If
    End Function

    ''' <summary>
    ''' PeakListeners holds "count   timestamp". When the current count reaches or passes the stored
    ''' peak, the count is replaced and the timestamp is refreshed, unless the current count is 0.
    ''' So "5 t" with 7 current listeners becomes "7   now". A non-numeric peak is read as 0.
    ''' </summary>
    Public Sub PeakListenersParse(CurrentListeners As Integer, ByRef PeakListeners As String)
        If String.IsNullOrEmpty(PeakListeners) Then PeakListeners = "0"
        Dim Index = PeakListeners.IndexOf(" ")
        Dim Peak1 As String = PeakListeners.Trim
        Dim Peak2 As String = String.Empty

        If Index > -1 Then
            Peak1 = PeakListeners.Substring(0, Index).Trim
            Peak2 = PeakListeners.Substring(Index).Trim
        End If

        Dim Peak3 As Integer
        If IsNumericStr(Peak1) Then
            Peak3 = CInt(Peak1)

        End If
        If Peak3 <= CurrentListeners Then
            Peak3 = CurrentListeners
            If CurrentListeners <> 0 Then Peak2 = GetCurrentDateTime(2)
        End If
        PeakListeners = (Peak3.ToString & "   " & Peak2).Trim
    End Sub

    ''' <summary>
    ''' Checks only the horizontal position. The form's right edge must be at least 10 and no
    ''' further right than the rightmost edge of all screens' working areas.
    ''' </summary>
    Public Function IsOnScreen(formRectangle As Rectangle) As Boolean
        Dim maxRight As Integer
        For Each scr As Screen In Screen.AllScreens
            maxRight = Math.Max(maxRight, scr.WorkingArea.X + scr.WorkingArea.Width)
        Next

        If formRectangle.X + formRectangle.Width >= 10 AndAlso
                formRectangle.X + formRectangle.Width <= maxRight Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Sends a report made of the type, the program version, Windows version and radio type, then
    ''' the text. In the text, commas become tabs, &amp; is removed and the project path prefix is
    ''' cut out. Removing &amp; keeps the text as a single field of the form-urlencoded "data="
    ''' body.
    ''' </summary>
    Public Sub SendMonitorIssues(Type As String, InStr As String)
        InStr = Type & vbCrLf & My.Application.Info.Version.ToString & " - ProScan - " & WindowsVersion & " - " & _RadioType.ToString & vbCrLf & InStr.Replace(",", vbTab).Replace("&", String.Empty).Replace("C:\Users\Developer\Documents\Visual Studio\Projects", String.Empty)
        If InStr.Contains("OutOfMemory") Then
            ' GenerateBugReport reads Application.OpenForms, so it is run on fMain's thread,
            ' through Invoke when called from elsewhere.
            If Not fMain.InvokeRequired Then
                InStr = InStr & vbCrLf & vbCrLf & GenerateBugReport()
            Else
                fMain.Invoke(Sub() InStr = InStr & vbCrLf & vbCrLf & GenerateBugReport())
            End If
        End If

        ' Posts as UTF-8 through HTTPUploadString. A failed post returns an empty string.
        Dim Result = HTTPUploadString(PSS.a17("ppsus_oio/esirtnmgoncopww/sthh.esirtnmsus_oio/r.asr.w/:pt"), "data=" & InStr, System.Text.Encoding.UTF8)
        Test.d(Result)
    End Sub


    <Runtime.InteropServices.DllImport("user32.dll", CharSet:=Runtime.InteropServices.CharSet.Auto)>
    Private Function GetWindowTextLength(hWnd As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' The caller passes the buffer length + 1 as the maximum, so the title plus its terminating
    ''' null fit.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32.dll", CharSet:=Runtime.InteropServices.CharSet.Auto)>
    Private Function GetWindowText(hWnd As IntPtr, lpString As String, nMaxCount As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32.dll")>
    Private Function IsWindowVisible(hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Fills pszPath with a string allocated by the shell, which the caller must free with
    ''' FreeCoTaskMem. A return value of 0 means success.
    ''' </summary>
    <Runtime.InteropServices.DllImport("shell32.dll")>
    Private Function SHGetKnownFolderPath(<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStruct)> rfid As Guid, dwFlags As UInteger, hToken As IntPtr, ByRef pszPath As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' The state that a bug report needs: the program and system versions, the scanner, the memory
    ''' in use and the open windows.
    ''' </summary>
    Private Function GenerateBugReport() As String
        Dim sb As New StringBuilder
        sb.AppendLine("Version: " & VersionNumber)
        sb.AppendLine("OS: " & Environment.OSVersion.VersionString & If(Environment.Is64BitProcess, " 64-bit", " 32-bit"))
        sb.AppendLine("Scanner: " & _RadioType.ToString & " on " & CommPort)
        ' WorkingSet is the physical memory the process uses. GetTotalMemory(False) reports the
        ' managed heap without forcing a collection first.
        sb.AppendLine("Working Set: " & Environment.WorkingSet.ToString("N0"))
        sb.AppendLine("Managed Memory: " & GC.GetTotalMemory(False).ToString("N0"))
        For Each f As Form In Application.OpenForms
            sb.AppendLine("Form: " & f.Name & " - " & f.Text)
        Next
        Return sb.ToString
    End Function

End Module
