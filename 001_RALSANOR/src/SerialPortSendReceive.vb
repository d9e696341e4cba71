' Sends command strings to a scanner radio over the shared SerialPort1 and waits for the reply,
' judging it complete by tests that depend on the radio model or ScannerClass.
' SerialPortSendReceivePoll is the normal poll path: it clears stale input, writes the command,
' and then reads every 100 ms for up to 2 s. For some models it regroups the reply lines so that
' band-scope or control-channel lines come last. SerialPortSendReceiveDLUL shapes the outgoing
' text by ScannerClass and waits up to 5 s or 300 s. Every read loop returns early when the
' program is closing or the port is gone or closed, and exceptions become an empty string.
Option Compare Text

Imports System.Threading
Imports Main
Imports RadioSpecific
Imports Common_PS_RF

Module SerialPortSendReceive

    ''' <summary>
    ''' Returns the accumulated reply once the model's completeness test passes, or an empty string
    ''' on any guard failure, timeout or exception, so callers cannot tell these failures apart.
    ''' </summary>
    Public Function SerialPortSendReceivePoll(ByVal SendData As String) As String
        If Not ProgramFinishedLoading Then Return String.Empty
        If ProgramClosing Then Return String.Empty
        If SerialPort1 Is Nothing Then Return String.Empty
        If Not SerialPort1.IsOpen Then Return String.Empty
        If Not OperationMode = 0 AndAlso Not OperationMode = 2 Then Return String.Empty 'NotBuffEroffMode = 0 buffMode = 2

        Dim buffer As String = String.Empty
        Dim sw As New Stopwatch

        Application.DoEvents() 'allow form to Paint()

        Try
            ' Input left over from earlier traffic is discarded so the completeness tests below
            ' see only the reply to this command.
            SerialPort1.ReadExisting() 'clear everything in buffer

            SerialPort1.Write(SendData)

            sw.Reset()
            sw.Start()
            ' Each pass sleeps 100 ms before reading, so the 2000 ms limit allows about 20 reads.
            Do
                If ProgramClosing = True Then Return String.Empty
                If SerialPort1 Is Nothing Then Return String.Empty
                If SerialPort1.IsOpen = False Then Return String.Empty
                If Not OperationMode = 0 AndAlso Not OperationMode = 2 Then Return String.Empty
                Thread.Sleep(100) 'was 50 
                Application.DoEvents() 'allow form to paint(), allow config/control mode request to be handled

                ' The mode is checked again after DoEvents because events handled there can switch
                ' OperationMode; the partial reply is then abandoned.
                If Not OperationMode = 0 AndAlso Not OperationMode = 2 Then Return String.Empty

                buffer &= SerialPort1.ReadExisting

                'check completeness
                If buffer <> String.Empty Then 'we read something
                    Select Case _RadioType
                        Case Main.RadioType.BC780XLT
                            ' InStr is 1-based and Substring is 0-based, so the "]" is expected 41
                            ' characters after the "L". Example: "LINE2 [" at the start gives x =
                            ' 1, the "]" must sit at index 41, and the buffer is cut to 42
                            ' characters before a CR is added.
                            Dim x As Integer = InStr(buffer, "LINE2 [", CompareMethod.Text)
                            If x > 0 Then
                                If x + 40 < buffer.Length Then
                                    If (buffer.Substring(x + 40, 1) = "]") Then
                                        buffer = buffer.Substring(0, x + 41) & vbCr
                                        Exit Do
                                    End If
                                End If
                            End If

                        Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D

                            ' The reply counts as complete only when the CountChar results for "["
                            ' and "]" both equal 8 and the text ends in CR.
                            If CountChar(buffer, "[") = 8 Then 'See if it ends in key
                                If CountChar(buffer, "]") = 8 Then 'See if it ends in key
                                    If buffer.EndsWith(Chr(13)) Then 'see if it ends in <cr>
                                        Exit Do
                                    End If
                                End If
                            End If

                        Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC,
                            RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2,
                            RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT,
                            RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT

                            ' A band-scope reply is regrouped and returned at once, so it skips
                            ' the MDL trimming applied after the loop.
                            If buffer.Contains(vbCr & "CSC,") Then
                                OrginizeBandScopeData(buffer) 'This shuold be alle bandscope data
                                Return buffer
                            End If
                            ' Control channel lines are regrouped once the buffer ends in CR, but the
                            ' loop keeps waiting until STS, GLG and a trailing CR are also present.
                            If buffer.EndsWith(Chr(13)) AndAlso (buffer.Contains(vbCr & "MOT,") OrElse buffer.Contains(vbCr & "EDW,") _
                                OrElse buffer.Contains(vbCr & "EDN,") OrElse buffer.Contains(vbCr & "LTR,") _
                                OrElse buffer.Contains(vbCr & "P25,") OrElse buffer.Contains(vbCr & "DMR,")) Then

                                'An anonalie in the Digital scan code
                                'Seize vir 130/120 third set will be put at the end and recived xt not at the begining. This will gere the odser in wich data eas recived
                                OrginizeCChData(buffer)
                            End If

                            ' The OrginizeCChData call above leaves the buffer ending in CR, so
                            ' this exit still depends on both STS and GLG having arrived.
                            If buffer.Contains("STS,") AndAlso
                            buffer.Contains("GLG,") AndAlso
                            buffer.EndsWith(Chr(13)) Then Exit Do


                        Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E,
                            RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT

                            If buffer.Contains(vbCr & "CSC,") Then
                                OrginizeBandScopeData(buffer) 'This shuold be alle bandscope data
                                Return buffer
                            End If

                            ' XMLPresentSerialPort is shared state that is only set to true here.
                            ' Once it is set, this poll and later ones also wait for a GSI reply
                            ' before finishing.
                            If Not XMLPresentSerialPort Then
                                'in all cases these are GSI,<xml>,data</ScannerInfo>
                                If buffer.Contains("GSI,<XML>,") AndAlso buffer.Contains("</ScannerInfo>") Then
                                    'found all 3 
                                    XMLPresentSerialPort = True
                                ElseIf buffer.Contains("GSI,OK") Then 'some radios return this (but only after issueing the Command GSI - but that is the only time the command is used)
                                    XMLPresentSerialPort = True
                                End If
                            End If
                            If Not XMLPresentSerialPort Then
                                If buffer.Contains("STS,") AndAlso
                                    buffer.Contains("GLG,") AndAlso
                                    buffer.EndsWith(Chr(13)) Then Exit Do
                            Else
                                ' AndAlso binds tighter than OrElse, so the bracketed test means
                                ' either both XML markers are present or "GSI,OK" is present.
                                If buffer.Contains("STS,") AndAlso
                                    buffer.Contains("GLG,") AndAlso
                                    (buffer.Contains("GSI,<XML>,") AndAlso buffer.Contains("</ScannerInfo>") OrElse buffer.Contains("GSI,OK")) AndAlso
                                    buffer.EndsWith(Chr(13)) Then Exit Do
                            End If

                    End Select

                End If
                ' The timeout is checked after the completeness tests, so a reply that completes
                ' on the pass crossing 2 s is still returned.
                If sw.ElapsedMilliseconds > 2000 Then Return String.Empty 'timed out

            Loop

            If buffer <> String.Empty Then
                ' For ScannerClass 2 to 5, any text before the first "MDL" is dropped. Example:
                ' "xxMDL,..." gives x = 3, and Mid keeps "MDL,...". If there is no MDL, the result
                ' is empty.
                If ScannerClass = 2 OrElse ScannerClass = 3 OrElse ScannerClass = 4 OrElse ScannerClass = 5 Then 'BC250D
                    If Not buffer.StartsWith("MDL") Then
                        'This buffer is wrong and need to remove up to mdl
                        Dim x As Integer = InStr(buffer, "MDL", CompareMethod.Text)
                        If x > 0 Then
                            buffer = Mid(buffer, x)
                        Else
                            buffer = String.Empty
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Return String.Empty
        End Try
        Return buffer
    End Function

    ''' <summary>
    ''' ExtendedTimeoutFlag selects a 300000 ms or a 5000 ms limit. Timing out returns the literal
    ''' "TIMEOUT", while guard failures, cancellation and exceptions return an empty string.
    ''' </summary>
    Public Function SerialPortSendReceiveDLUL(ByVal SendData As String, ByVal ExtendedTimeoutFlag As Boolean) As String
        If ProgramClosing Then Return String.Empty
        If SerialPort1 Is Nothing Then Return String.Empty
        If Not SerialPort1.IsOpen Then Return String.Empty
        Dim buffer As String = String.Empty
        Dim sw As New Stopwatch


        ' The stopwatch starts before the port is cleared and written, so the limit also covers
        ' the write.
        sw.Start()

        'DLUL commands assume 300000 millisecond timeout (5 minutes)

        Try
            SerialPort1.ReadExisting() 'clear everything in buffer

            Select Case ScannerClass
                Case 1

                    ' ScannerClass 1 commands get two CRs appended. ScannerClass 2 and 5 commands
                    ' are written exactly as given, so the caller supplies the terminator.
                    SerialPort1.Write(SendData & vbCr & vbCr)

                Case 2, 5 '250D

                    SerialPort1.Write(SendData)

                Case 3, 4  '796D  RDS

                    ' RMT and AUF commands are converted to tab-separated text with a decimal
                    ' checksum. Example: "RMT,A" becomes "RMT\tA\t", whose character codes sum to
                    ' 326, so the port receives "RMT\tA\t326" followed by CR.
                    If SendData.StartsWith("RMT,") OrElse SendData.StartsWith("AUF,") Then
                        If SendData.EndsWith(vbCr) Then
                            SendData = SendData.Remove(SendData.Length - 1)
                        End If
                        If Not SendData.EndsWith(vbTab) Then
                            SendData &= vbTab
                        End If
                        SendData = SendData.Replace(",", vbTab)
                        Dim chk As Integer
                        For i As Integer = 0 To SendData.Length - 1
                            chk += Asc(SendData.Chars(i))
                        Next
                        SendData &= chk & vbCr
                    End If

                    SerialPort1.Write(SendData)

            End Select
            Thread.Sleep(20)

            Do
                If ProgramClosing Then Return String.Empty
                If SerialPort1 Is Nothing Then Return String.Empty
                If SerialPort1.IsOpen = False Then Return String.Empty

                ' DLULCancelFlag can change while DoEvents runs, which lets a long transfer be
                ' cancelled, with an empty result.
                If DLULCancelFlag Then Return String.Empty

                Thread.Sleep(10) 'was 25
                Application.DoEvents() 'allow form to paint(), allow config/control mode request to be handled
                buffer &= SerialPort1.ReadExisting

                'Check completeness
                Select Case ScannerClass
                    Case 1

                        ' ScannerClass 1 replies end with the marker "ERR" CR "ERR" CR (8
                        ' characters), which is removed along with one more trailing CR. Example:
                        ' "DATA" CR "ERR" CR "ERR" CR gives "DATA".
                        If buffer.Length > 7 Then 'we read something
                            If buffer.EndsWith("ERR" & vbCr & "ERR" & vbCr) Then
                                buffer = buffer.Remove(buffer.Length - 8) 'clean off the success indicators 8=errvbcrerrvbcr
                                If buffer.EndsWith(vbCr) Then
                                    buffer = buffer.Remove(buffer.Length - 1)
                                End If
                                Exit Do
                            End If
                        End If

                    Case 2, 3, 4, 5

                        ' A reply of three characters or fewer is never accepted, even if it ends
                        ' in CR, so the loop keeps waiting until more text arrives or the limit is
                        ' reached.
                        If buffer.Length > 3 Then 'we read something
                            If buffer.EndsWith(vbCr) Then
                                buffer = buffer.Remove(buffer.Length - 1)
                                Exit Do
                            End If
                        End If
                End Select

                If sw.ElapsedMilliseconds > CInt(IIf(ExtendedTimeoutFlag = True, 300000, 5000)) Then Return "TIMEOUT"

            Loop

        Catch ex As Exception
            Return String.Empty
        End Try
        Return buffer
    End Function

    ''' <summary>
    ''' Empties both port buffers several times over, about 150 ms in all, so that late bytes from
    ''' the radio are also thrown away.
    ''' </summary>
    Public Sub ClearComPort()
        If ProgramClosing Then Return
        If SerialPort1 Is Nothing Then Return
        If Not SerialPort1.IsOpen Then Return

        ' The Static flag keeps its value across calls, so a nested call returns at once. The
        ' Finally block clears it even when an exception escapes.
        Static alreadyRunning As Boolean = False

        If alreadyRunning Then Exit Sub
        alreadyRunning = True ' don't allow re-entry

        Try
            For ii As Integer = 0 To 5
                If ProgramClosing Then Exit For
                If SerialPort1 Is Nothing Then Exit For
                If Not SerialPort1.IsOpen Then Exit For

                Thread.Sleep(25)
                SerialPort1.DiscardOutBuffer()
                SerialPort1.DiscardInBuffer()
                Dim buffer As String = SerialPort1.ReadExisting()
            Next
        Finally
            alreadyRunning = False
        End Try
    End Sub

    ''' <summary>
    ''' The key text is passed on through the shared KeyPressedFlag rather than written here, and
    ''' then RS_NormPolls is called.
    ''' </summary>
    Public Sub KEYtxPoll(ByVal Key As String)
        If Not Key.EndsWith(vbCr) Then Key &= vbCr
        KeyPressedFlag = Key
        RS_NormPolls()
    End Sub

    ''' <summary>
    ''' Puts a CR before each known reply prefix so that replies run together become separate lines.
    ''' It then moves every line starting with "CSC" after the other lines. Example: "STS,a" CR
    ''' "CSC,1" CR "GLG,b" CR becomes "STS,a" CR "GLG,b" CR "CSC,1" CR.
    ''' </summary>
    Private Sub OrginizeBandScopeData(ByRef buffer As String)
        Dim buf As String
        Dim str() As String
        Dim strTemp As String = String.Empty
        Dim strBSTemp As String = String.Empty

        buffer = buffer.Replace("MDL,", vbCr & "MDL,") 'Reinforce cr and lf
        buffer = buffer.Replace("STS,", vbCr & "STS,")
        buffer = buffer.Replace("GLG,", vbCr & "GLG,")
        buffer = buffer.Replace("VOL,", vbCr & "VOL,")
        buffer = buffer.Replace("SQL,", vbCr & "SQL,")
        buffer = buffer.Replace("PWR,", vbCr & "PWR,")
        buffer = buffer.Replace("KEY,", vbCr & "KEY,")
        buffer = buffer.Replace("QSH,", vbCr & "QSH,")
        ' Doing the triple replace first and then the double one collapses any run of two to four
        ' CRs into one.
        buffer = buffer.Replace(vbCr & vbCr & vbCr, vbCr) 'clean double cr/lf
        buffer = buffer.Replace(vbCr & vbCr, vbCr)

        If buffer.StartsWith(vbCr) Then buffer = buffer.Remove(0, 1)
        If buffer.EndsWith(vbCr) Then buffer = buffer.Remove(buffer.Length - 1)

        str = buffer.Split(vbCr) 'break the buffer into lines
        For Each buf In str
            If buf.StartsWith("CSC") Then
                strBSTemp &= buf & vbCr
            Else
                strTemp &= buf & vbCr
            End If
        Next
        'Special dealing for bandscope data
        If strTemp.EndsWith(vbCr) Then strTemp = strTemp.Remove(strTemp.Length - 1)
        If strBSTemp.EndsWith(vbCr) Then strBSTemp = strBSTemp.Remove(strBSTemp.Length - 1)
        ' When no line starts with CSC, strBSTemp is empty and the result ends in two CRs.
        buffer = strTemp & vbCr & strBSTemp & vbCr
    End Sub

    ''' <summary>
    ''' Same regrouping as OrginizeBandScopeData, but the lines moved to the end are the MOT, EDW,
    ''' EDN, LTR, P25 and DMR ones. The poll loop may call it on several passes while text is still
    ''' arriving, and each call adds a trailing CR.
    ''' </summary>
    Private Sub OrginizeCChData(ByRef buffer As String)
        Dim buf As String
        Dim str() As String
        Dim strTemp As String = String.Empty
        Dim strDigTemp As String = String.Empty

        buffer = buffer.Replace("MDL,", vbCr & "MDL,") 'Reinforce cr and lf
        buffer = buffer.Replace("STS,", vbCr & "STS,")
        buffer = buffer.Replace("GLG,", vbCr & "GLG,")
        buffer = buffer.Replace("VOL,", vbCr & "VOL,")
        buffer = buffer.Replace("SQL,", vbCr & "SQL,")
        buffer = buffer.Replace("PWR,", vbCr & "PWR,")
        buffer = buffer.Replace("KEY,", vbCr & "KEY,")
        buffer = buffer.Replace("QSH,", vbCr & "QSH,")

        buffer = buffer.Replace(vbCr & vbCr & vbCr, vbCr) 'clean double cr/lf
        buffer = buffer.Replace(vbCr & vbCr, vbCr)

        If buffer.StartsWith(vbCr) Then buffer = buffer.Remove(0, 1)
        If buffer.EndsWith(vbCr) Then buffer = buffer.Remove(buffer.Length - 1)

        str = buffer.Split(vbCr) 'break the buffer into lines
        For Each buf In str
            If buf.StartsWith("MOT,") OrElse buf.StartsWith("EDW,") OrElse buf.StartsWith("EDN,") _
                OrElse buf.StartsWith("LTR,") OrElse buf.StartsWith("P25,") OrElse buf.StartsWith("DMR,") Then
                strDigTemp &= buf & vbCr
            Else
                strTemp &= buf & vbCr
            End If
        Next

        'Special dealing for digital data
        If strTemp.EndsWith(vbCr) Then strTemp = strTemp.Remove(strTemp.Length - 1)
        If strDigTemp.EndsWith(vbCr) Then strDigTemp = strDigTemp.Remove(strDigTemp.Length - 1)
        buffer = strTemp & vbCr & strDigTemp & vbCr
    End Sub


    ''' <summary>
    ''' Sends Command, one or more CR-terminated commands, once and outside the poll, and returns
    ''' the reply.
    ''' </summary>
    Public Function SendToScannerOneTime(ByVal Command As String) As String
        ' Goes through the DLUL path with the 5000 ms limit, so the ScannerClass-specific shaping
        ' applies and "TIMEOUT" can be returned.
        Return SerialPortSendReceiveDLUL(Command, False)
    End Function

End Module
