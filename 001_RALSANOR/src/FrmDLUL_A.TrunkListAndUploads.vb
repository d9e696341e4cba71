' Moves trunk-list, channel, scan-bank and search-bank data between the form's grids and a radio
' over the serial link, with every exchange going through fMain.TxrxSerialPortDLULModes as one
' send-and-receive call. The download builds query strings for each entry, resends until the reply
' passes a shape check, and hands accepted replies to ProcessRXDL. The uploads build command
' batches from GDVChannels_A, GDVScan_A and GDVSearch_A rows. Some radio types need a second phase
' that drives the radio's menus with key commands and finishes with RS_SendOutOfMenu. Every loop
' polls DLULCancelFlag, updates ProgressBar1 and Label2/Label3, and calls DoEvents; Option Compare
' Text makes the string comparisons and Select Case matches case-insensitive.
Option Compare Text

Imports System.Threading.Thread
Partial Public Class FrmDLUL_A
    Inherits BaseForm

    ''' <summary>
    ''' Downloads trunk-list entries numbered starting to ending (1-based). Phase 1 runs for every
    ''' radio type and reads each entry with three queries, adding the bank text whenever the bank
    ''' letter changes. BC780XLT, BC785D and BC796D then run a phase 2 that keys through the radio's
    ''' menu and reads the display for each entry.
    ''' </summary>
    Private Sub DLTrunkList(ByVal starting As Integer, ByVal ending As Integer)
        Dim XYZ(2) As String
        Dim RxString As String
        ' After phase 1 this holds the last TA L reply. Phase 2 reuses it to remember the last
        ' system letter keyed in, so the first phase 2 entry normally sends the full navigation
        ' sequence.
        Dim RxString2 As String = String.Empty 'Saves last Channel parameters
        ' Bank letter of the previous entry; starting empty forces the bank text query on the
        ' first entry.
        Dim decade0 As String = String.Empty 'Saves last Channel Bank
        Dim n As Integer

        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D
                ProgressBar1.Maximum = ending - starting + 1
            Case RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
                ' Two-phase radios count every entry twice; for example, starting 1 and ending 20
                ' gives a maximum of 40, with phase 2 filling values 21 to 40.
                ProgressBar1.Maximum = (ending - starting + 1) * 2 'Phase 1 and Phase 2. Phase 1 = Channel storage, Phase 2 = Bank Link
                Label3.Text = "Phase 1"
        End Select

        For n = starting To ending
            'exit if user has clicked Cancel
            If DLULCancelFlag Then
                Exit Sub
            End If
            ' XYZ(0) and XYZ(1) are used below as letters (Asc minus 64 turns "A" into 1), and
            ' XYZ(2) is used as an entry number string.
            XYZ = General.ConvertNumbertoXYZ(n - 1) 'n=index+1 ; there for the -1
            'don't increment progress bar unless necessary
            If ProgressBar1.Maximum >= (n - starting + 1) Then
                ProgressBar1.Value = n - starting + 1
            End If
            Dim read As Boolean = False
            Dim cntr As Integer = 0
            Do
                ' Sends three queries for the same address in one round trip. Replace("10","0")
                ' sends an entry part of "10" as "0"; for example, A, B, 10 becomes "TG A B0".
                RxString = fMain.TxrxSerialPortDLULModes("TG " & XYZ(0) & " " & XYZ(1) & XYZ(2).Replace("10", "0") & vbCr & "TA I " & XYZ(0) & " " & XYZ(1) & XYZ(2).Replace("10", "0") & vbCr & "BA I " & XYZ(0) & " " & XYZ(1) & XYZ(2).Replace("10", "0") & vbCr)
                cntr = cntr + 1
                ' Caps each entry at three sends; hitting the cap leaves read False, so this entry
                ' is not passed to ProcessRXDL.
                If cntr = 3 Then Exit Do
                System.Windows.Forms.Application.DoEvents() 'force processing of displayed labels
                ' A reply counts only if it starts with TG, is shorter than 54 characters and
                ' holds exactly two carriage returns, which separate the three reply lines.
                If Mid(RxString, 1, 2) = "TG" AndAlso RxString.Length < 54 AndAlso CountChar(RxString, vbCr) = 2 Then
                    read = True
                End If
            Loop Until read

            If read Then
                ' The bank text is fetched only on the first entry or when the bank letter
                ' changes, so a run of entries in one bank shares a single TA L query.
                If XYZ(1) <> decade0 Then 'new bank or first time through
                    cntr = 0
                    Do
                        RxString2 = fMain.TxrxSerialPortDLULModes("TA L " & XYZ(0) & " " & XYZ(1) & vbCr)
                        cntr = cntr + 1
                        If cntr = 3 Then Exit Do
                        System.Windows.Forms.Application.DoEvents() 'force processing of displayed labels
                    Loop Until Mid(RxString2, 1, 4) = "TA L" AndAlso RxString2.Length < 26
                    ' The bank text joins the entry reply as a further line, so ProcessRXDL
                    ' receives both in one string.
                    RxString = RxString & vbCr & RxString2
                End If
                decade0 = XYZ(1)

                'process data
                If read Then
                    ' Parses the combined reply with selector 7.
                    ProcessRXDL(7, RxString) 'Bank Link
                End If
            End If

            ' For example, XYZ of "B", "C", "5" shows "Downloading Trunk List Bank 2 - 3 - 5".
            Label2.Text = "Downloading Trunk List Bank " & Asc(XYZ(0)) - 64 & " - " & Asc(XYZ(1)) - 64 & " - " & XYZ(2)
            System.Windows.Forms.Application.DoEvents()
        Next n

        Select Case _RadioType

            Case RadioType.BC250D, RadioType.BC296D
                'only one phase

            Case RadioType.BC780XLT
                'Phase 2 BC780XLT Bank Link
                RS_SendInMenu() 'in farthest possible loop
                Label3.Text = "Phase 2"
                ' Pressed once before the loop, so every per-entry key sequence below starts from
                ' the menu position this leaves.
                fMain.TxrxSerialPortDLULModes("KEY02 3" & vbCr)
                For n = starting To ending
                    'exit if user has clicked Cancel
                    If DLULCancelFlag Then
                        Exit Sub
                    End If
                    XYZ = General.ConvertNumbertoXYZ(n - 1) 'n=index+1 ; there for the -1
                    'don't increment progress bar unless necessary
                    If ProgressBar1.Maximum >= (n - starting + 1 + (ending - starting + 1)) Then
                        ProgressBar1.Value = n - starting + 1 + (ending - starting + 1)
                    End If

                    ' The navigation keys are sent only when the system letter differs from the
                    ' previous entry's. The sequence keys the system number, 5, the group number,
                    ' KEY03, the entry number, KEY04 and KEY11, with any 10 sent as 0; for
                    ' example, system "C" gives 67 - 64 = 3, so "KEY02 3" is sent.
                    If RxString2 <> XYZ(0) Then
                        fMain.TxrxSerialPortDLULModes("KEY02 " & CStr(Asc(XYZ(0)) - 64).Replace("10", "0") & vbCr & "KEY02 5" & vbCr & "KEY02 " & CStr(Asc(XYZ(1)) - 64).Replace("10", "0") & vbCr & "KEY03" & vbCr & "KEY02 " & XYZ(2).Replace("10", "0") & vbCr & "KEY04" & vbCr & "KEY11" & vbCr)
                    End If
                    ' Prefixing "TR ", the system letter and a carriage return lets ProcessRXDL
                    ' know which system the display belongs to. That prefix supplies one of the
                    ' two carriage returns the check below needs.
                    RxString = "TR " & XYZ(0) & vbCr & fMain.TxrxSerialPortDLULModes("LCD CHN" & vbCr & "LCD LINE" & vbCr & "KEY07" & vbCr)
                    ' Removing each carriage return plus OK leaves only display lines, so the
                    ' carriage-return count reflects display content.
                    RxString = RxString.Replace(vbCr & "OK", "")

                    If Mid(RxString, 1, 2) = "TR" AndAlso CountChar(RxString, vbCr) = 2 Then
                        ProcessRXDL(8, RxString.Replace(vbCr & "OK", "")) 'Bank Link
                    End If

                    'PHASE 2 - RadioReference
                    'if the frequency is 500.000 band 2 (J 10), cancel the disabled band J so that the Radio Reference key works
                    If XYZ(1) = "J" AndAlso XYZ(2) = "10" Then
                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                    End If

                    Label2.Text = "Downloading Trunk List Bank " & Asc(XYZ(0)) - 64 & " - " & Asc(XYZ(1)) - 64 & " - " & XYZ(2)
                    ' Remembering the letter lets the next entry in the same system skip
                    ' navigation.
                    RxString2 = XYZ(0)
                    System.Windows.Forms.Application.DoEvents()
                Next n

            Case RadioType.BC785D, RadioType.BC796D

                'Phase 2 BC785D Bank Link
                RS_SendInMenu() 'in farthest possible loop
                Label3.Text = "Phase 2"
                ' BC785D and BC796D press key 2 twice before the loop, instead of the single key 3
                ' used for BC780XLT.
                fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr & "KEY02 2" & vbCr)
                For n = starting To ending
                    'exit if user has clicked Cancel
                    If DLULCancelFlag Then
                        Exit Sub
                    End If
                    XYZ = General.ConvertNumbertoXYZ(n - 1) 'n=index+1 ; there for the -1
                    'don't increment progress bar unless necessary
                    If ProgressBar1.Maximum >= (n - starting + 1 + (ending - starting + 1)) Then
                        ProgressBar1.Value = n - starting + 1 + (ending - starting + 1)
                    End If

                    If RxString2 <> XYZ(0) Then
                        ' Same navigation as the BC780XLT path, except the second key is 3 rather
                        ' than 5.
                        fMain.TxrxSerialPortDLULModes("KEY02 " & CStr(Asc(XYZ(0)) - 64).Replace("10", "0") & vbCr & "KEY02 3" & vbCr & "KEY02 " & CStr(Asc(XYZ(1)) - 64).Replace("10", "0") & vbCr & "KEY03" & vbCr & "KEY02 " & XYZ(2).Replace("10", "0") & vbCr & "KEY04" & vbCr & "KEY11" & vbCr)
                    End If
                    ' The "TR", carriage return, letter, carriage return prefix supplies two of
                    ' the four carriage returns the check below requires; the rest must come from
                    ' the three LCD reads.
                    RxString = "TR" & vbCr & XYZ(0) & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY02 3" & vbCr & "LCD1" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr & "KEY07" & vbCr)
                    RxString = RxString.Replace(vbCr & "OK", "")

                    If Mid(RxString, 1, 2) = "TR" AndAlso CountChar(RxString, vbCr) = 4 Then
                        ' Parses the display reply with selector 9.
                        ProcessRXDL(9, RxString) 'Bank Link
                    End If

                    'PHASE 2 - RadioReference
                    'if the frequency is 500.000 band 2 (J 10), cancel the disabled band J so that the Radio Reference key works
                    If XYZ(1) = "J" AndAlso XYZ(2) = "10" Then
                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                    End If

                    Label2.Text = "Downloading Trunk List Bank " & Asc(XYZ(0)) - 64 & " - " & Asc(XYZ(1)) - 64 & " - " & XYZ(2)
                    RxString2 = XYZ(0)
                    System.Windows.Forms.Application.DoEvents()
                Next n

        End Select

        ' Runs for every radio type, including the single-phase ones that never called
        ' RS_SendInMenu; the Exit Sub on cancel returns before reaching it.
        RS_SendOutOfMenu() 'in farthest possible loop
        Label3.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Uploads channels starting to ending, each taken from row Chan - 1 of GDVChannels_A. It
    ''' builds one carriage-return-separated batch of commands per channel and sends it as a single
    ''' round trip. Null cells fall back to ST AUTO, an all-zero frequency, off flags, RM AUTO or
    ''' CS000.
    ''' </summary>
    Private Sub ULChannels(ByVal starting As Integer, ByVal ending As Integer)
        Dim RxString As String
        Dim TxString As String
        Dim Chan As Integer
        Dim cntr As Integer
        ' Integer division sets the width of each of the ten priority-channel letter ranges. If it
        ' came out at 50, channels 1 to 50 would map to A and 51 to 100 to B.
        Dim PrintChannelDecade As Integer = MaxChannels \ 11
        ProgressBar1.Maximum = ending - starting + 1

        Dim read As Boolean
        For Chan = starting To ending
            If DLULCancelFlag Then Exit Sub
            If ProgressBar1.Maximum >= (Chan - starting + 1) Then
                ProgressBar1.Value = Chan - starting + 1
            End If
            ' read is declared outside the loop and reset here, so each channel starts
            ' unconfirmed.
            read = False
            ' Channel numbers are sent as three digits: 7 becomes "007" and 1000 becomes "000".
            TxString = "MA" & Chan.ToString("000").Replace("1000", "000") & vbCr
            If Not GDVChannels_A.Table.Rows(Chan - 1)("Steps") Is DBNull.Value Then
                ' Step text is matched exactly after trimming; any value not listed, such as "20",
                ' sends ST AUTO.
                Select Case GDVChannels_A.Table.Rows(Chan - 1)("Steps").ToString.Trim.ToUpper
                    Case "50"
                        TxString = TxString & "ST 50"
                    Case "5"
                        TxString = TxString & "ST 5"
                    Case "6.25"
                        ' A 6.25 step is sent literally only to BC296D and BC796D; the other radio
                        ' types receive ST AUTO instead.
                        Select Case _RadioType
                            Case RadioType.BC250D, RadioType.BC780XLT, RadioType.BC785D
                                TxString = TxString & "ST AUTO"
                            Case RadioType.BC296D, RadioType.BC796D
                                TxString = TxString & "ST 6.25"
                        End Select
                    Case "7.5"
                        TxString = TxString & "ST 7.5"
                    Case "100"
                        TxString = TxString & "ST 100"
                    Case "10"
                        TxString = TxString & "ST 10"
                    Case "12.5"
                        TxString = TxString & "ST 12.5"
                    Case "25"
                        TxString = TxString & "ST 25"
                    Case Else
                        TxString = TxString & "ST AUTO"
                End Select
            Else
                TxString = TxString & "ST AUTO"
            End If
            TxString = TxString & vbCr

            ' The PM line packs the channel number, a "T" or a space for the trunk flag, and the
            ' eight-digit frequency into one command.
            TxString = TxString & "PM" & Chan.ToString("000").Replace("1000", "000")

            'Trunk = True for trunk frequency, False for System frequency
            If Not GDVChannels_A.Table.Rows(Chan - 1)("Trunk") Is DBNull.Value Then
                If ToBool(GDVChannels_A.Table.Rows(Chan - 1)("Trunk")) Then
                    TxString = TxString & "T"
                Else
                    TxString = TxString & " "
                End If
            Else
                TxString = TxString & " "
            End If

            If Not GDVChannels_A.Table.Rows(Chan - 1)("Frequency") Is DBNull.Value Then
                ' Formatting with "0000.0000" and removing the dot gives a fixed eight-digit form;
                ' for example, 154.25 becomes "0154.2500", then "01542500".
                TxString = TxString & (Format(GDVChannels_A.Table.Rows(Chan - 1)("Frequency"), "0000.0000")).Replace(".", "") & vbCr
            Else
                TxString = TxString & "00000000" & vbCr
            End If

            If Not GDVChannels_A.Table.Rows(Chan - 1)("Att") Is DBNull.Value Then
                If ToBool(GDVChannels_A.Table.Rows(Chan - 1)("Att")) Then
                    TxString = TxString & "ATN" & vbCr
                Else
                    TxString = TxString & "ATF" & vbCr
                End If
            Else
                TxString = TxString & "ATF" & vbCr
            End If

            If Not GDVChannels_A.Table.Rows(Chan - 1)("LO") Is DBNull.Value Then
                If ToBool(GDVChannels_A.Table.Rows(Chan - 1)("LO")) Then
                    TxString = TxString & "LON" & vbCr
                Else
                    TxString = TxString & "LOF" & vbCr
                End If
            Else
                TxString = TxString & "LOF" & vbCr
            End If

            Select Case _RadioType

                Case RadioType.BC250D, RadioType.BC296D

                Case RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D

                    ' The record flag is sent only to BC780XLT, BC785D and BC796D; the other two
                    ' types get no AR line.
                    If Not GDVChannels_A.Table.Rows(Chan - 1)("Record") Is DBNull.Value Then
                        If ToBool(GDVChannels_A.Table.Rows(Chan - 1)("Record")) Then
                            TxString = TxString & "ARN" & vbCr
                        Else
                            TxString = TxString & "ARF" & vbCr
                        End If
                    Else
                        TxString = TxString & "ARF" & vbCr
                    End If

            End Select

            If Not GDVChannels_A.Table.Rows(Chan - 1)("Delay") Is DBNull.Value Then
                Select Case _RadioType

                    Case RadioType.BC250D, RadioType.BC296D
                        ' Plus signs are stripped, so "+2" and "2" match alike; on BC250D and
                        ' BC296D only 2 turns delay on.
                        Select Case GDVChannels_A.Table.Rows(Chan - 1)("Delay").ToString.Trim.ToUpper.Replace("+", "")
                            Case "2"
                                TxString = TxString & "DLN"
                            Case Else
                                TxString = TxString & "DLF"
                        End Select

                    Case RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
                        ' INFINITE, the three negative values and 1, 2 and 4 each map to their own
                        ' DLN argument; anything else, including 0, sends DLF.
                        Select Case GDVChannels_A.Table.Rows(Chan - 1)("Delay").ToString.Trim.ToUpper.Replace("+", "")
                            Case "INFINITE"
                                TxString = TxString & "DLN +-"
                            Case "-2"
                                TxString = TxString & "DLN -2"
                            Case "-5"
                                TxString = TxString & "DLN -5"
                            Case "-10"
                                TxString = TxString & "DLN -10"
                            Case "1"
                                TxString = TxString & "DLN +1"
                            Case "2"
                                TxString = TxString & "DLN +2"
                            Case "4"
                                TxString = TxString & "DLN +4"
                            Case Else
                                TxString = TxString & "DLF"
                        End Select

                End Select
            Else
                TxString = TxString & "DLF"
            End If
            TxString = TxString & vbCr

            If Not GDVChannels_A.Table.Rows(Chan - 1)("Beep") Is DBNull.Value Then
                If ToBool(GDVChannels_A.Table.Rows(Chan - 1)("Beep")) Then
                    TxString = TxString & "BAN C " & Chan.ToString("000").Replace("1000", "000") & vbCr
                Else
                    TxString = TxString & "BAF C " & Chan.ToString("000").Replace("1000", "000") & vbCr
                End If
            Else
                TxString = TxString & "BAF C " & Chan.ToString("000").Replace("1000", "000") & vbCr
            End If

            If Not GDVChannels_A.Table.Rows(Chan - 1)("Text Tag") Is DBNull.Value Then
                ' Mid keeps at most the first 16 characters of the tag; a null tag sends no TA
                ' command for this channel.
                TxString = TxString & "TA C " & Chan.ToString("000").Replace("1000", "000") & " " & Mid(GDVChannels_A.Table.Rows(Chan - 1)("Text Tag").ToString, 1, 16) & vbCr
            End If

            If Not GDVChannels_A.Table.Rows(Chan - 1)("Pri") Is DBNull.Value Then
                If ToBool(GDVChannels_A.Table.Rows(Chan - 1)("Pri")) Then
                    ' The priority letter comes from which PrintChannelDecade-wide range holds the
                    ' channel. A channel above ten times that width matches no case and gets no PC
                    ' line, and the number here skips the 1000-to-000 replacement used elsewhere.
                    Select Case Chan
                        Case PrintChannelDecade * 0 + 1 To PrintChannelDecade * 1
                            TxString = TxString & "PC A" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 1 + 1 To PrintChannelDecade * 2
                            TxString = TxString & "PC B" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 2 + 1 To PrintChannelDecade * 3
                            TxString = TxString & "PC C" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 3 + 1 To PrintChannelDecade * 4
                            TxString = TxString & "PC D" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 4 + 1 To PrintChannelDecade * 5
                            TxString = TxString & "PC E" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 5 + 1 To PrintChannelDecade * 6
                            TxString = TxString & "PC F" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 6 + 1 To PrintChannelDecade * 7
                            TxString = TxString & "PC G" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 7 + 1 To PrintChannelDecade * 8
                            TxString = TxString & "PC H" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 8 + 1 To PrintChannelDecade * 9
                            TxString = TxString & "PC I" & Chan.ToString("000") & vbCr
                        Case PrintChannelDecade * 9 + 1 To PrintChannelDecade * 10
                            TxString = TxString & "PC J" & Chan.ToString("000") & vbCr
                    End Select
                End If
            End If

            If Not GDVChannels_A.Table.Rows(Chan - 1)("Mode") Is DBNull.Value Then
                ' Modes other than AM, FM, NFM and WFM, or a null cell, send RM AUTO.
                Select Case GDVChannels_A.Table.Rows(Chan - 1)("Mode").ToString.Trim.ToUpper
                    Case "AM"
                        TxString = TxString & "RM AM"
                    Case "FM"
                        TxString = TxString & "RM FM"
                    Case "NFM"
                        TxString = TxString & "RM NFM"
                    Case "WFM"
                        TxString = TxString & "RM WFM"
                    Case Else 'should not happen
                        TxString = TxString & "RM AUTO"
                End Select
            Else
                TxString = TxString & "RM AUTO"
            End If
            TxString = TxString & vbCr

            If Not GDVChannels_A.Table.Rows(Chan - 1)("Tone") Is DBNull.Value Then
                ' ULToneCodeConversion_A supplies the tone command text; a null tone sends CS000.
                TxString = TxString & ULToneCodeConversion_A(GDVChannels_A.Table.Rows(Chan - 1)("Tone").ToString)
            Else
                TxString = TxString & "CS000"
            End If
            TxString = TxString & vbCr


            cntr = 0
            Do
                RxString = fMain.TxrxSerialPortDLULModes(TxString)
                cntr = cntr + 1
                ' At most three sends per channel; after the cap the loop moves on with read still
                ' False and nothing further depends on it.
                If cntr = 3 Then Exit Do
                System.Windows.Forms.Application.DoEvents() 'force processing of displayed labels

                Select Case _RadioType

                    Case RadioType.BC250D, RadioType.BC296D

                        ' A good reply starts with C and has length 93 or 101; an ERR reply has
                        ' length 62 or 70. The length pairs match the two forms the trailing
                        ' comment names.
                        If Mid(RxString, 1, 1) = "C" AndAlso (RxString.Length = 93 OrElse RxString.Length = 101) Then 'for 4.52, x.xx
                            read = True
                        End If
                        If RxString.Contains("ERR") AndAlso (RxString.Length = 62 OrElse RxString.Length = 70) Then 'for 4.52, x.xx
                            read = True
                        End If

                    Case RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D

                        ' These three radio types reply three characters longer in each case: 96
                        ' or 104 for a good reply, and 65 or 73 for ERR.
                        If Mid(RxString, 1, 1) = "C" AndAlso (RxString.Length = 96 OrElse RxString.Length = 104) Then 'for 4.52, x.xx
                            read = True
                        End If
                        If RxString.Contains("ERR") AndAlso (RxString.Length = 65 OrElse RxString.Length = 73) Then 'for 4.52, x.xx
                            read = True
                        End If

                End Select

            Loop Until read

            Label2.Text = "Uploading Channel " & Chan.ToString
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Uploads only the text tags of the ten scan banks, lettered A to J, from GDVScan_A rows 0 to
    ''' 9, with one TA B command per bank.
    ''' </summary>
    Private Sub ULScan()
        Dim RxString As String
        Dim TxString As String
        Dim Chan As Integer
        Dim cntr As Integer
        ' Chan runs over the character codes 65 to 74, giving a maximum of 10.
        ProgressBar1.Maximum = 74 - 65 + 1

        For Chan = 65 To 74
            If DLULCancelFlag Then Exit Sub
            If ProgressBar1.Maximum >= (Chan - 65 + 1) Then
                ProgressBar1.Value = Chan - 65 + 1
            End If
            Dim read As Boolean = False
            ' Chr(65) is "A" and the row index is Chan - 65; a null tag becomes an empty string
            ' through DBNull.ToString, so the command carries empty text.
            TxString = "TA B " & Chr(Chan) & " " & GDVScan_A.Table.Rows(Chan - 65)("Text Tag").ToString & vbCr
            cntr = 0
            Do
                RxString = fMain.TxrxSerialPortDLULModes(TxString)
                cntr = cntr + 1
                If cntr = 3 Then Exit Do
                System.Windows.Forms.Application.DoEvents() 'force processing of displayed labels
                ' The reply must equal OK exactly, ignoring case under Option Compare Text.
                If RxString = "OK" Then read = True
            Loop Until read

            Label2.Text = "Uploading Scan Bank " & (Chan - 65 + 1).ToString
            System.Windows.Forms.Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Uploads the ten search banks in two phases. Phase 1 sends lower limit, upper limit and text
    ''' tag as commands for each bank. Phase 2 sets step and mode by pressing menu keys, with a
    ''' different entry sequence for BC780XLT.
    ''' </summary>
    Private Sub ULSearch()
        Dim RxString As String
        Dim TxString As String
        Dim TxStringF As String = String.Empty
        Dim Bank As Integer
        Dim cntr As Integer
        Dim STRMD As String
        ' Ten banks per phase across two phases gives a maximum of 20.
        ProgressBar1.Maximum = (10 - 1 + 1) * 2 'phase 1 and phase 2


        Label3.Text = "Phase 1"
        For Bank = 1 To 10
            If DLULCancelFlag Then Exit Sub
            If ProgressBar1.Maximum >= Bank Then
                ProgressBar1.Value = Bank
            End If
            Dim read As Boolean = False
            ' A limit of 25 formats as "0025.0000" and is sent as "LL00250000 A" for bank 1; a
            ' null limit becomes 0 and is sent as "00000000". The bank letter is Chr(Bank + 64).
            TxString = "LL" & Format(IIf(Not GDVSearch_A.Table.Rows(Bank - 1)("Lower Limit Freq") Is DBNull.Value, GDVSearch_A.Table.Rows(Bank - 1)("Lower Limit Freq"), 0), "0000.0000").Replace(".", "") & " " & Chr(Bank + 64) & vbCr & "LU" & Format(IIf(Not GDVSearch_A.Table.Rows(Bank - 1)("Upper Limit Freq") Is DBNull.Value, GDVSearch_A.Table.Rows(Bank - 1)("Upper Limit Freq"), 0), "0000.0000").Replace(".", "") & " " & Chr(Bank + 64) & vbCr & "TA S " & Chr(Bank + 64) & " " & GDVSearch_A.Table.Rows(Bank - 1)("Text Tag").ToString & vbCr
            cntr = 0
            Do
                RxString = fMain.TxrxSerialPortDLULModes(TxString)
                cntr = cntr + 1
                If cntr = 3 Then Exit Do
                System.Windows.Forms.Application.DoEvents() 'force processing of displayed labels
                ' Any reply containing OK anywhere counts as success, unlike ULScan's exact match.
                If InStr(RxString, "OK") > 0 Then read = True
            Loop Until read

            Label2.Text = "Uploading Search Bank " & Bank.ToString
            System.Windows.Forms.Application.DoEvents()
        Next

        Select Case _RadioType

            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                'Phase 2
                Label3.Text = "Phase 2"

                ' Pressed once before the bank loop; these four radio types do not call
                ' RS_SendInMenu first.
                fMain.TxrxSerialPortDLULModes("KEY09H" & vbCr)
                For Bank = 1 To 10
                    If DLULCancelFlag Then Exit Sub
                    If ProgressBar1.Maximum >= (Bank + 10) Then
                        ProgressBar1.Value = (Bank + 10)
                    End If
                    If Not GDVSearch_A.Table.Rows(Bank - 1)("Steps") Is DBNull.Value Then
                        ' RS_ConvertStep_A turns the step text into the key digit; a null step
                        ' defaults to 8 on BC250D and BC785D and to 9 on BC296D and BC796D.
                        STRMD = RS_ConvertStep_A(GDVSearch_A.Table.Rows(Bank - 1)("Steps").ToString.Trim)
                    Else
                        Select Case _RadioType
                            Case RadioType.BC250D, RadioType.BC785D
                                STRMD = "8"
                            Case RadioType.BC296D, RadioType.BC796D
                                STRMD = "9"
                        End Select
                    End If

                    If Not GDVSearch_A.Table.Rows(Bank - 1)("Mode") Is DBNull.Value Then
                        ' Modes are keyed as digits: AM 1, FM 2, WFM 3 and NFM 4, with 5 for
                        ' anything else or a null cell.
                        Select Case GDVSearch_A.Table.Rows(Bank - 1)("Mode").ToString.Trim.ToUpper
                            Case "AM"
                                TxStringF = "1"
                            Case "FM"
                                TxStringF = "2"
                            Case "WFM"
                                TxStringF = "3"
                            Case "NFM"
                                TxStringF = "4"
                            Case Else 'should not happen
                                TxStringF = "5"
                        End Select
                    Else
                        TxStringF = "5"
                    End If

                    ' For example, bank 10 with step digit 8 and AM sends KEY02 0, 2, 8, 3, 1,
                    ' then KEY11; the reply is not checked.
                    fMain.TxrxSerialPortDLULModes("KEY02 " & Bank.ToString.Replace("10", "0") & vbCr & "KEY02 2" & vbCr & "KEY02 " & STRMD & vbCr & "KEY02 3" & vbCr & "KEY02 " & TxStringF & vbCr & "KEY11" & vbCr)

                    Label2.Text = "Uploading Search Bank " & Bank.ToString
                    System.Windows.Forms.Application.DoEvents()
                Next

            Case RadioType.BC780XLT
                'Phase 2
                RS_SendInMenu() 'in farthest possible loop
                Label3.Text = "Phase 2"

                ' BC780XLT enters the menu and then presses key 4 and KEY04 once before the bank
                ' loop, instead of KEY09H.
                fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "KEY04" & vbCr)
                For Bank = 1 To 10
                    If DLULCancelFlag Then Exit Sub
                    If ProgressBar1.Maximum >= (Bank + 10) Then
                        ProgressBar1.Value = (Bank + 10)
                    End If
                    If Not GDVSearch_A.Table.Rows(Bank - 1)("Steps") Is DBNull.Value Then
                        STRMD = RS_ConvertStep_A(GDVSearch_A.Table.Rows(Bank - 1)("Steps").ToString.Trim)
                    Else
                        ' BC780XLT uses 8 as the default step digit when the cell is null.
                        STRMD = "8"
                    End If

                    If Not GDVSearch_A.Table.Rows(Bank - 1)("Mode") Is DBNull.Value Then
                        Select Case GDVSearch_A.Table.Rows(Bank - 1)("Mode").ToString.Trim.ToUpper
                            Case "AM"
                                TxStringF = "1"
                            Case "FM"
                                TxStringF = "2"
                            Case "WFM"
                                TxStringF = "3"
                            Case "NFM"
                                TxStringF = "4"
                            Case Else 'should not happen
                                TxStringF = "5"
                        End Select
                    Else
                        TxStringF = "5"
                    End If

                    fMain.TxrxSerialPortDLULModes("KEY02 " & Bank.ToString.Replace("10", "0") & vbCr & "KEY02 2" & vbCr & "KEY02 " & STRMD & vbCr & "KEY02 3" & vbCr & "KEY02 " & TxStringF & vbCr & "KEY11" & vbCr)

                    Label2.Text = "Uploading Search Bank " & Bank.ToString
                    System.Windows.Forms.Application.DoEvents()
                Next

        End Select

        ' Leaves the menu for every radio type once phase 2 completes; a cancel exits earlier
        ' without this call.
        RS_SendOutOfMenu()
        Label3.Text = String.Empty
    End Sub

End Class
