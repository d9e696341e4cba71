' Drives several scanner models through front-panel key and display commands sent with
' fMain.TxrxSerialPortDLULModes, and supplies each model's option lists for step, delay, backlight
' and baud. Every routine branches on the shared _RadioType, ScannerClass or ScannerMode values,
' so these must describe the connected scanner before any call. Key loops check replies by
' substring, prefix or exact match to decide when the target is reached, and give up quietly after
' a fixed number of tries. RS_SendGetTrunk_Takeout_A depends on RS_IsTrunkMode_A, and
' RS_ConvertStep_A returns menu positions that line up with the RS_AddStepData_A lists for BC250D,
' BC780XLT, BC296D and BC796D. Option Compare Text makes every string Select Case and = test here
' case-insensitive.
Option Compare Text

Partial Module RadioSpecific

#Region "BC296D Name Tag"

    ''' <summary>
    ''' Picks a search group by pressing one key a fixed number of times. KEY15 goes out once for
    ''' WEATHER, rising to six times for MARINE, and KEY16 goes out six times for RAILROAD, falling
    ''' to once for SPECIAL. Each press ends in vbCr, all presses go out in one call, and the reply
    ''' comes back with a leading vbCr. CHAIN SEARCH, unlisted names and other models send nothing
    ''' and return an empty string.
    ''' </summary>
    Public Function RS_GoMenuSearch_A(ByVal instr1 As String) As String

        Dim Returnstr As String = String.Empty

        Select Case _RadioType
            Case RadioType.BC296D
                Select Case instr1
                    Case "WEATHER"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                    Case "PUBLIC SAFETY"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY15" & vbCr & "KEY15" & vbCr)
                    Case "NEWS"
                        ' Example: NEWS is third in the KEY15 run, so one command string carries
                        ' three KEY15 presses.
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr)
                    Case "TV BROADCAST"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr)
                    Case "HAM RADIO"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr)
                    Case "MARINE"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr)
                    Case "RAILROAD"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr)
                    Case "AIR"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr)
                    Case "CB RADIO"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr)
                    Case "FRS & GMRS"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr)
                    Case "RACING"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY16" & vbCr & "KEY16" & vbCr)
                    Case "SPECIAL"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY16" & vbCr)
                    ' Matched but sends nothing, so Returnstr stays empty.
                    Case "CHAIN SEARCH"

                End Select

            ' Uses the same press counts as BC296D, with KEY07 and KEY08 in place of KEY15 and
            ' KEY16.
            Case RadioType.BC796D, RadioType.BC785D
                Select Case instr1

                    Case "WEATHER"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY07" & vbCr)
                    Case "PUBLIC SAFETY"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY07" & vbCr & "KEY07" & vbCr)
                    Case "NEWS"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr)
                    Case "TV BROADCAST"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr)
                    Case "HAM RADIO"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr)
                    Case "MARINE"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr)
                    Case "RAILROAD"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr)
                    Case "AIR"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr)
                    Case "CB RADIO"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr)
                    Case "FRS & GMRS"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr)
                    Case "RACING"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY08" & vbCr & "KEY08" & vbCr)
                    Case "SPECIAL"
                        Returnstr = vbCr & fMain.TxrxSerialPortDLULModes("KEY08" & vbCr)
                    Case "CHAIN SEARCH"

                End Select

            Case Else

        End Select

        Return Returnstr

    End Function

#End Region

#Region "Manual Menu"

    ''' <summary>
    ''' Puts the scanner into its menu. Older key-code models repeat a key and read the display
    ''' until the expected menu text appears. Newer models take one or two KEY commands, and their
    ''' replies are ignored.
    ''' </summary>
    Public Sub RS_SendInMenu()
        'Changes From;
        '1.32.07 Enabled for BC125AT on DLULModes Select Statement.
        '1.31.01 Removed unused const cRoutineName.
        '1.29.26 Added RadioType.BC780XLT, BCT15X, and BC346XTC into Select Case statement.
        'Does scanner need to go into menu mode before calling any functions on below menu?
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D,
                 RadioType.BC785D, RadioType.BC796D
                Dim loopcount As Integer
                Dim sbuf As String
                'Go through all of the System menus to get into System Data menu
                For loopcount = 0 To 9
                    sbuf = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD4" & vbCr)
                    If InStr(sbuf, "SYSTEM OPTION", CompareMethod.Text) > 0 Then Return
                Next
            Case RadioType.BC780XLT
                'Go through all of the System menus to get into System Data menu
                Dim loopcount As Integer
                Dim sbuf As String
                For loopcount = 0 To 9
                    sbuf = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD LINE1" & vbCr)
                    ' The 27 characters are OK, vbCr and the 24-character LINE1 reply, so this
                    ' tests the whole expected reply as a prefix rather than searching for a
                    ' substring.
                    If Mid(sbuf, 1, 27) = "OK" & vbCr & "LINE1 [~1" & ":SYSTEM DATA  ]" Then Return
                Next
            Case RadioType.BCT15,
                 RadioType.BCT15X, RadioType.BR330T,
                 RadioType.BC346XT, RadioType.BC346XTC,
                 RadioType.BCD325P2,
                 RadioType.BCD396T, RadioType.BCD396XT,
                 RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2,
                 RadioType.BCD160DN, RadioType.BCD260DN,
                 RadioType.BC125AT,
                 RadioType.UBCD160DN, RadioType.UBCD260DN,
                 RadioType.UBC125XLT, RadioType.UBC126AT
                ' Both presses are sent every time, and their replies are discarded.
                fMain.TxrxSerialPortDLULModes("KEY,S,P" & vbCr)
                fMain.TxrxSerialPortDLULModes("KEY,M,P" & vbCr)
            Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS200E, RadioType.SDS100E, RadioType.UBCD3600XLT, RadioType.USDS100,
                 RadioType.UBCD436PT, RadioType.UBCD536PT
                ' ScannerMode 30 is skipped here. The class 3 and 4 branch of RS_SendOutOfMenu
                ' sends the same KEY,M,P only when ScannerMode is 30.
                If ScannerMode <> 30 Then
                    fMain.TxrxSerialPortDLULModes("KEY,M,P" & vbCr)
                End If

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Leaves the menu, choosing the path by ScannerClass rather than by _RadioType.
    ''' </summary>
    Public Sub RS_SendOutOfMenu()
        'Changes From;
        '1.31.01 Removed unused const cRoutineName.
        '1.29.26 Added RadioType.BC780XLT into Select Case Statement.
        '1.30 Removed unused variable (SendMenuOption = 0) from Case Else statement.
        'Does scanner need to go into menu mode before calling any functions on below menu?
        Dim sbuf As String
        Dim count As Integer
        Select Case ScannerClass
            Case 1
                sbuf = fMain.TxrxSerialPortDLULModes("MD" & vbCr)
                ' Only an exact NG reply starts the retry loop. Any other reply ends class 1
                ' handling after the single MD query.
                If sbuf = "NG" Then
                    For count = 0 To 9
                        sbuf = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "MD" & vbCr)
                        ' The five characters are OK, vbCr and MD, so the loop stops once an MD
                        ' query is answered. After ten failures it ends without reporting
                        ' anything.
                        If Mid(sbuf, 1, 5) = "OK" & vbCr & "MD" Then Exit For
                    Next
                End If
            Case 2, 5
                fMain.TxrxSerialPortDLULModes("KEY,S,P" & vbCr)
            Case 3, 4
                ' For these classes nothing is sent unless ScannerMode is 30.
                If ScannerMode = 30 Then
                    fMain.TxrxSerialPortDLULModes("KEY,M,P" & vbCr)
                End If
            Case Else

        End Select

    End Sub

#End Region

#Region "Channel / Step"

    ''' <summary>
    ''' Turns a step-size string into the scanner's menu position, also as a string. Any value not
    ''' listed, including AUTO or a blank, falls to the last position. Example: 12.5 gives 4 on
    ''' BC250D but 5 on BC296D, because the BC296D table puts 6.25 at position 2 and moves every
    ''' later step up by one. Other models return an empty string.
    ''' </summary>
    Public Function RS_ConvertStep_A(ByVal str1 As String) As String
        'Changes From;
        '1.31.01 Removed unused const cRoutineName.
        '1.30 Changes AddMenuStep (as String) function name to ConvertStep
        '   Changes AddMenuStep function return to numerical equivalent
        'Used by BC296D
        'Not sure if this number is "in menu step" or actual default. Assuming menu steps.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC780XLT, RadioType.BC785D
                Select Case str1
                    Case "5" : Return "1"
                    Case "7.5" : Return "2"
                    Case "10" : Return "3"
                    Case "12.5" : Return "4"
                    Case "25" : Return "5"
                    Case "50" : Return "6"
                    Case "100" : Return "7"
                    Case Else : Return "8" 'Auto
                End Select
            Case RadioType.BC296D, RadioType.BC796D
                Select Case str1
                    Case "5" : Return "1"
                    Case "6.25" : Return "2"
                    Case "7.5" : Return "3"
                    Case "10" : Return "4"
                    Case "12.5" : Return "5"
                    Case "25" : Return "6"
                    Case "50" : Return "7"
                    Case "100" : Return "8"
                    Case Else : Return "9" 'Auto
                End Select
            Case Else
                Return String.Empty
        End Select

    End Function

    ''' <summary>
    ''' Returns the step choices with AUTO first. For BC250D, BC780XLT, BC296D and BC796D, each
    ''' numeric entry's array index equals the number RS_ConvertStep_A returns for it: 25 sits at
    ''' index 5 on BC250D and converts to 5. Unlisted models fall out of the Select and get Nothing,
    ''' so callers must handle a null array.
    ''' </summary>
    Public Function RS_AddStepData_A() As String()
        'Changes From;
        '1.31.01 Removed unused const cRoutineName.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC780XLT
                Return {"AUTO", "5", "7.5", "10", "12.5", "25", "50", "100"}
            Case RadioType.BC296D, RadioType.BC785D, RadioType.BC796D

                Return {"AUTO", "5", "6.25", "7.5", "10", "12.5", "25", "50", "100"}
        End Select

    End Function

    ''' <summary>
    ''' Returns the delay choices for each model, kept as display strings, negative values included.
    ''' Unlisted models get Nothing.
    ''' </summary>
    Public Function AddDelayData_A() As String()
        'Changes From;
        '1.31.01 Removed unused const cRoutineName.
        '1.30.001
        'Need to add different delay times for different radios here.
        'Which radios do we have delay information on?
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D
                Return {"NONE", "2"}
            Case RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
                Return {"NONE", "1", "2", "4", "INFINITE", "-2", "-5", "-10"}
        End Select

    End Function

    ''' <summary>
    ''' Returns the backlight choices. Only BC780XLT, BC785D and BC796D offer OFF, and unlisted
    ''' models get Nothing.
    ''' </summary>
    Public Function AddLightData_A() As String()
        'Changes From;
        '1.31.01 Removed unused const cRoutineName.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D
                Return {"HIGH", "MEDIUM"}
            Case RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
                Return {"HIGH", "MEDIUM", "OFF"}
        End Select

    End Function

    ''' <summary>
    ''' Returns baud lists ordered from fastest to slowest. Unlike the other list functions, the
    ''' Else branch returns a one-element array holding an empty string, so callers get a non-null
    ''' array of Length 1.
    ''' </summary>
    Public Function RS_AddBaudData() As String()
        'Changes From;
        '1.31.01 Removed unused const cRoutineName.
        '1.31.01 Until Else comment. Added BCT15X therein.
        '1.30.001
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC780XLT, RadioType.BC785D
                Return {"19200", "9600", "4800", "2400"}
            Case RadioType.BC296D, RadioType.BC796D
                Return {"57600", "38400", "19200", "9600", "4800", "2400"}
            'http://www.iran-cb.com/forum/showthread.php/710-How-to-extend-scanning-range-and-upgrade-the-firmware-of-the-SDS200?p=1875&viewfull=1
            Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS200E, RadioType.SDS100E, RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT
                Return {"115200", "57600", "38400", "19200", "9600", "4800"}

            ' These models offer only one rate.
            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                Return {"115200"}
            Case Else
                Return {String.Empty}
        End Select

    End Function

#End Region

    ''' <summary>
    ''' Reports whether the scanner was in trunk mode and steps it through the trunk keys on the
    ''' listed models. Models not listed fall out of the Select and return False, the Boolean
    ''' default.
    ''' </summary>
    Public Function RS_SendGetTrunk_Takeout_A() As Boolean
        'Changes From;
        '1.31.01 Removed unused const cRoutineName.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                Dim loopcount As Integer
                Dim sbuf As String
                Dim takeout As Boolean = False
                If RS_IsTrunkMode_A() = 2 Then
                    takeout = True
                End If
                ' Runs whether or not takeout is True. It tries up to three times, each try
                ' pressing KEY13 and reading LCD4, and stops once SELECT BANK appears. The extra
                ' KEY13 after the loop is sent even when that text never appeared.
                For loopcount = 0 To 2
                    sbuf = fMain.TxrxSerialPortDLULModes("KEY13" & vbCr & "LCD4" & vbCr)
                    If InStr(sbuf, "SELECT BANK", CompareMethod.Text) > 0 Then Exit For
                Next
                fMain.TxrxSerialPortDLULModes("KEY13" & vbCr)
                Return takeout

            Case RadioType.BC780XLT
                Dim loopcount As Integer
                Dim sbuf As String
                Dim takeout As Boolean = False
                ' OrElse means the LCD TRUNK query goes out only when ScannerMode is outside the
                ' trunk range. Its reply must equal TRUNK + exactly.
                If RS_IsTrunkMode_A() = 2 OrElse fMain.TxrxSerialPortDLULModes("LCD TRUNK" & vbCr) = "TRUNK +" Then
                    takeout = True
                End If
                ' Unlike the branch above, keys are pressed here only when trunk was detected.
                If takeout Then
                    For loopcount = 0 To 2
                        sbuf = fMain.TxrxSerialPortDLULModes("KEY13" & vbCr & "LCD TRUNK" & vbCr)
                        ' The ten characters are OK, vbCr and TRUNK -, so the loop stops once the
                        ' display reads TRUNK -.
                        If Mid(sbuf, 1, 10) = "OK" & vbCr & "TRUNK -" Then Exit For
                    Next
                End If
                Return takeout

        End Select

    End Function

    ''' <summary>
    ''' On BC780XLT, presses KEY13 up to three times and stops at the first reply that starts with
    ''' OK. The BC296D, BCD396T and BCD396XT case matches but sends nothing, and so do all other
    ''' models.
    ''' </summary>
    Public Sub RS_SendTrunkMode_A()
        'Changes From;
        '1.31.05 Added BCD396XT into Select Statement.
        '1.31.01 Removed unused const cRoutineName.
        'Only for scanners listed in SW001SerialPortFunctions.vb "Function RS_IsTrunkMode"
        Dim sbuf As String
        Select Case _RadioType
            Case RadioType.BC780XLT
                Dim loopcount As Integer
                For loopcount = 0 To 2
                    sbuf = fMain.TxrxSerialPortDLULModes("KEY13" & vbCr)
                    If Mid(sbuf, 1, 2) = "OK" Then Exit For
                Next
            Case RadioType.BC296D, RadioType.BCD396T, RadioType.BCD396XT

        End Select

    End Sub

    ''' <summary>
    ''' Classifies ScannerMode: 2 inside the model's trunk range, 1 elsewhere in 0 to 29, and 0 for
    ''' any other value or model. Example: mode 9 gives 2 on BC780XLT (range 9 to 20) but 1 on
    ''' BC296D (range 10 to 21), and mode 30 or -1 gives 0 on both.
    ''' </summary>
    Public Function RS_IsTrunkMode_A() As Integer
        'Changes From;
        '1.31.01 Removed unused const cRoutineName.
        'Need to return 2 for trunk, status 1 for not (but correct ScanMode region).
        Select Case _RadioType
            Case RadioType.BC780XLT
                If ScannerMode > 8 AndAlso ScannerMode < 21 Then Return 2
                If ScannerMode > -1 AndAlso ScannerMode < 30 Then Return 1
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                If ScannerMode > 9 AndAlso ScannerMode < 22 Then Return 2
                If ScannerMode > -1 AndAlso ScannerMode < 30 Then Return 1
            Case Else
        End Select
        Return 0

    End Function

    ''' <summary>
    ''' Returns True when ScannerMode is in a fixed set, since Not applied to a chain of &lt;&gt;
    ''' tests means it equals one of the listed values. BC780XLT uses 0, 1, 11, 12, 15, 16, 19 and
    ''' 20. The other four models use 0, 1, 12, 13, 16, 17, 20 and 21, the same values above 1
    ''' shifted up by one, matching the shift in RS_IsTrunkMode_A. Example: mode 13 is True on
    ''' BC296D and False on BC780XLT. Other models always return False.
    ''' </summary>
    Public Function RS_IsScanManual_A() As Boolean
        'Changes From;
        '1.31.01 Removed unused const cRoutineName and sbuf variable.
        'Only for scanners listed in SW001SerialPortFunctions.vb "Scanner Found Function"
        Select Case _RadioType
            Case RadioType.BC780XLT
                If Not (ScannerMode <> 0 AndAlso ScannerMode <> 1 AndAlso ScannerMode <> 11 AndAlso ScannerMode <> 12 AndAlso ScannerMode <> 15 AndAlso ScannerMode <> 16 AndAlso ScannerMode <> 19) OrElse ScannerMode = 20 Then Return True
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                If Not (ScannerMode <> 0 AndAlso ScannerMode <> 1 AndAlso ScannerMode <> 12 AndAlso ScannerMode <> 13 AndAlso ScannerMode <> 16 AndAlso ScannerMode <> 17 AndAlso ScannerMode <> 20) OrElse ScannerMode = 21 Then Return True
        End Select
        Return False

    End Function

End Module
