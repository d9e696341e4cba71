' Downloads trunk settings for a range of banks by sending command strings through
' fMain.TxrxSerialPortDLULModes and keeping the reply text. DLTBS picks a command script by
' _RadioType. For each bank number it checks that the display reads SELECT BANK, enters the bank,
' reads its trunk type, and runs a type-specific sequence that appends replies and labels to one
' string. Each finished string goes into the delayed array and is passed at once to ProcessDLTrunk
' with its index; after the loop DynDB_A.DynTBS_A is refreshed if present and
' RadioSpecific.RS_SendOutOfMenu is called. Every branch must leave the display back at the bank
' prompt, because the next pass stops the whole loop otherwise. With Option Compare Text, the
' Select Case and = string tests below ignore letter case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports ProScan1
Partial Public Class FrmDLUL_A
    Inherits BaseForm
    ''' <summary>
    ''' Reads banks starting through ending, inclusive. Both bounds must lie in 1 to 10: delayed has
    ''' indices 0 to 9 and bank k is stored at k - 1. Nothing is returned. Results leave only
    ''' through ProcessDLTrunk and the DynTBS_A refresh at the end. If ending is less than starting,
    ''' the For body never runs, but the refresh and RS_SendOutOfMenu still happen.
    ''' </summary>
    Private Sub DLTBS(ByVal starting As Integer, ByVal ending As Integer)

        ' Loop counter and bank number. Its text form, with 10 turned into 0, is both the key sent
        ' after KEY02 and the prefix of the stored string.
        Dim k As Integer
        ' Accumulates every reply for the current bank, plus marker labels, and is what gets
        ' stored and processed. Before that it briefly holds the single display reply used for the
        ' SELECT BANK test.
        Dim scantemp As String
        ' First reply after entering a bank, kept apart so the bank prefix can be placed in front
        ' of it.
        Dim tempdata As String
        ' Pass counter for the bounded search loops. It is reset to 0 before each loop so the
        ' limits of 11 or 5 passes count from the start.
        Dim idx As Integer
        ' One slot per bank, indexed k - 1. ReDim(9) gives ten slots, 0 to 9. The whole array is
        ' handed to ProcessDLTrunk together with the index just filled.
        Dim delayed() As String
        ' Trunk type text cut from a fixed position in the BC780XLT reply; the other models read
        ' it with GetRadioData instead.
        Dim itype As String
        ReDim delayed(9)
        ' One progress step per bank in the range. For starting = 3 and ending = 7, the maximum is
        ' 5 and the loop sets values 1 through 5.
        ProgressBar1.Maximum = ending - starting + 1

        ' Each case holds a complete command script for one model family. A _RadioType not listed
        ' here downloads nothing, but the refresh and exit calls after End Select still run.
        Select Case _RadioType
            Case RadioType.BC250D
                ' Brings the display to the bank-selection prompt before the first bank, and the
                ' reply is discarded. The per-bank SELECT BANK test below relies on this starting
                ' state.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 2" & vbCr & "KEY02 2" & vbCr)
                For k = starting To ending
                    ' The guard keeps Value from exceeding Maximum, which the ProgressBar control
                    ' would reject with an exception.
                    If ProgressBar1.Maximum >= (k - starting + 1) Then ProgressBar1.Value = k - starting + 1
                    ' Lets the form repaint and handle input between serial exchanges, which can
                    ' take a long time per bank.
                    Application.DoEvents()
                    ' Reads the display line that must show SELECT BANK before a bank can be
                    ' entered.
                    scantemp = fMain.TxrxSerialPortDLULModes("LCD4" & vbCr)
                    ' Mid is 1-based, so this compares characters 7 through 17 of the reply. Any
                    ' other text there ends the whole download through Exit For, so a branch that
                    ' leaves the display elsewhere stops all later banks.
                    Select Case Mid(scantemp, 7, 11)
                        Case "SELECT BANK"
                            ' Sends the bank key, enters the bank and reads two display lines in
                            ' one exchange. For k = 10, the Replace turns 10 into 0, so KEY02 0
                            ' selects the tenth bank; for 1 to 9 the digits pass through
                            ' unchanged.
                            tempdata = fMain.TxrxSerialPortDLULModes("KEY02 " & k.ToString.Replace("10", "0") & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                            ' The prefix is one digit and a colon, two characters for every bank
                            ' from 1 to 10 (bank 10 becomes 0:). Because of this, the fixed Mid
                            ' offsets used later land on the same characters whichever bank is
                            ' read.
                            scantemp = k.ToString.Replace("10", "0") & ":" & tempdata
                            ' GetRadioData takes a value from the reply by the LCD3 tag. Only ON
                            ' leads to reading trunk details; any other value sends two KEY11
                            ' commands and stores the bank with just its first reply.
                            Select Case GetRadioData(scantemp, "LCD3", 3)
                                Case "ON"
                                    ' The TRUNKTYPE label wrapped in vbCr marks where this reply
                                    ' starts, so the GetRadioData call on the next line can find
                                    ' it by name. The later labels in this method are inserted the
                                    ' same way.
                                    scantemp = scantemp & vbCr & "TRUNKTYPE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                    ' Each Case string must match the trunk type text apart from
                                    ' letter case. An unlisted type falls to Case Else, and the
                                    ' bank keeps only the replies gathered so far.
                                    Select Case GetRadioData(scantemp, "TRUNKTYPE", 3)
                                        Case "TYPE1"
                                            ' One more step and read. Its text is appended without
                                            ' a label, and the test below reads it at a fixed
                                            ' offset.
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' Position 240 counts from the start of the whole
                                            ' accumulated string. It depends on the exact length
                                            ' of the prefix, the first reply, the TRUNKTYPE label
                                            ' and both replies since, so changing any of those,
                                            ' even a label's spelling, moves the text this test
                                            ' sees.
                                            If Mid(scantemp, 240, 6) = "PRESET" Then
                                                ' PRESET needs no further stepping, and these three
                                                ' KEY11 replies are kept in the string.
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                            ElseIf Mid(scantemp, 240, 11) = "USER CUSTOM" Then
                                                idx = 0
                                                ' Steps and reads until TRUNK CHANNEL appears, at
                                                ' most 11 times. The Until test covers all of
                                                ' scantemp, not only the latest reply, so matching
                                                ' text from an earlier reply also ends the loop
                                                ' after its first pass.
                                                Do
                                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                    idx += 1
                                                    ' The exit on the eleventh pass comes before
                                                    ' DoEvents and before the Until test. The loop
                                                    ' therefore sends at most 11 exchanges even if TRUNK
                                                    ' CHANNEL never shows.
                                                    If idx = 11 Then Exit Do
                                                    Application.DoEvents()
                                                Loop Until InStr(scantemp, "TRUNK CHANNEL", CompareMethod.Text) > 0
                                            End If
                                            ' From here each setting is selected by a KEY02 digit
                                            ' and read under its own label, and KEY11 comes before
                                            ' each later KEY02. The labels work like TRUNKTYPE
                                            ' above: a name-based lookup finds a section by them,
                                            ' so renaming one changes what such a lookup finds.
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' ICALL reads LCD2 as well as LCD3 and LCD4, so its
                                            ' section holds three display replies where the others
                                            ' hold two.
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' The two trailing KEY11 commands finish this bank.
                                            ' The next iteration needs SELECT BANK at characters 7
                                            ' to 17, so this closing sequence must leave the
                                            ' display there.
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Both bands share one script. The reply to the first two
                                        ' KEY11 commands is dropped before the labelled reads.
                                        Case "TYPE2 800", "TYPE2 900"
                                            ' The reply is discarded; only the effect of the
                                            ' commands matters here.
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' In this model, CCPLAN is read only for these two
                                            ' types. It is reached by two KEY04 steps, and the
                                            ' exchange ends with the two KEY11 that precede the
                                            ' next bank.
                                            scantemp = scantemp & vbCr & "CCPLAN" & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Reads a table before the common settings. The next four
                                        ' exchanges send KEY04 twelve times in all, reading LCD4
                                        ' after each step and LCD2 after all but the first. The
                                        ' replies are appended without labels, so their position
                                        ' in the string is their only marker.
                                        Case "TYPE2 UHF", "TYPE2 VHF"
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            ' These four KEY11 replies are kept in the string,
                                            ' unlike the dropped KEY11 pair in the 800/900 branch,
                                            ' so their text is part of what ProcessDLTrunk
                                            ' receives.
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                            ' The labelled settings that follow use the same keys
                                            ' and labels as the TYPE1 branch.
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                        ' EDCS types read EMERGENCY on key 9 where the TYPE2
                                        ' branches read SBIT, and read EDCSIDFORM on key 0 from
                                        ' LCD4 alone.
                                        Case "EDCS WIDE", "EDCS NARROW", "EDCS SCT."
                                            ' The reply is dropped; only the two KEY11 commands
                                            ' matter before the labelled reads.
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "EMERGENCY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "EDCSIDFORM" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                        ' LT reads only DELAY and ACTIVITY. The ACTIVITY exchange
                                        ' also carries the two closing KEY11 commands.
                                        Case "LT"
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Unrecognised trunk type: three KEY11 are sent, and the
                                        ' bank is stored with just the prefix, the first reply and
                                        ' the TRUNKTYPE section.
                                        Case Else
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    End Select
                                ' For a value other than ON, two KEY11 are sent and the bank is
                                ' stored with only its prefix and first reply, so ProcessDLTrunk
                                ' still gets an entry for it.
                                Case Else
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                            End Select
                        ' Display not at SELECT BANK: the loop ends without storing or processing
                        ' this bank or any after it. The refresh and exit calls at the end of the
                        ' method still run.
                        Case Else
                            Exit For
                    End Select
                    ' Stores the bank's text at k - 1, so bank 1 goes to slot 0 and bank 10 to
                    ' slot 9.
                    delayed(k - 1) = scantemp
                    ' Processing happens right after each bank, so banks already read are handled
                    ' even if a later bank ends the loop early.
                    ProcessDLTrunk(delayed, k - 1)
                Next k

            ' Same overall script as the BC250D case, but the Type 2 names carry /P25, and two
            ' more trunk types, TYPE1 CUSTOM and TYPE2 CUSTOM, get their own scripts.
            Case RadioType.BC296D
                ' Same opening sequence as the BC250D case; the per-bank test needs the display at
                ' the bank prompt.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 2" & vbCr & "KEY02 2" & vbCr)
                For k = starting To ending
                    If ProgressBar1.Maximum >= (k - starting + 1) Then ProgressBar1.Value = k - starting + 1
                    Application.DoEvents()
                    scantemp = fMain.TxrxSerialPortDLULModes("LCD4" & vbCr)
                    ' Same characters 7 to 17 test as for the BC250D; any other text ends the
                    ' loop.
                    Select Case Mid(scantemp, 7, 11)
                        Case "SELECT BANK"
                            tempdata = fMain.TxrxSerialPortDLULModes("KEY02 " & k.ToString.Replace("10", "0") & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                            ' Two-character prefix for every bank from 1 to 10, which keeps the
                            ' offset 240 test below aligned.
                            scantemp = k.ToString.Replace("10", "0") & ":" & tempdata
                            Select Case GetRadioData(scantemp, "LCD3", 3)
                                Case "ON"
                                    scantemp = scantemp & vbCr & "TRUNKTYPE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                    ' Case strings here must match this model's own trunk type
                                    ' text, such as TYPE2/P25 800; the BC250D names would fall to
                                    ' Case Else.
                                    Select Case GetRadioData(scantemp, "TRUNKTYPE", 3)
                                        Case "TYPE1"
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' Same fixed offset 240 as the BC250D script. It holds
                                            ' only while the accumulated text before it keeps the
                                            ' same length.
                                            If Mid(scantemp, 240, 6) = "PRESET" Then
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                            ElseIf Mid(scantemp, 240, 11) = "USER CUSTOM" Then
                                                idx = 0
                                                ' Same bounded search as above: at most 11
                                                ' exchanges, ended early once TRUNK CHANNEL appears
                                                ' anywhere in scantemp.
                                                Do
                                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                    idx += 1
                                                    If idx = 11 Then Exit Do
                                                    Application.DoEvents()
                                                Loop Until InStr(scantemp, "TRUNK CHANNEL", CompareMethod.Text) > 0
                                            End If
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)

                                        ' The reply to the first KEY11 pair is dropped, then six
                                        ' labelled sections are read, ending with CCPLAN and the
                                        ' closing KEY11 pair.
                                        Case "TYPE2/P25 800", "TYPE2/P25 900"
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "CCPLAN" & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Twelve KEY04 steps, as in the BC250D UHF/VHF script,
                                        ' then four KEY11 whose replies stay in the string.
                                        Case "TYPE2/P25 UHF", "TYPE2/P25 VHF"
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)

                                        ' Same EDCS sequence as the BC250D: EMERGENCY on key 9 and
                                        ' EDCSIDFORM on key 0.
                                        Case "EDCS WIDE", "EDCS NARROW", "EDCS SCT."
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "EMERGENCY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "EDCSIDFORM" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                        ' LT reads only DELAY and ACTIVITY, then closes with the
                                        ' KEY11 pair inside the ACTIVITY exchange.
                                        Case "LT"
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 7" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Reads a custom Type 1 setup in this order: two KEY04
                                        ' steps into it, an optional user-custom walk, a fixed
                                        ' 36-entry table, a return to the TRUNK TYPE display, and
                                        ' then the labelled settings.
                                        Case "TYPE1 CUSTOM"
                                            ' The replies from these two KEY04 steps go into the
                                            ' string that the PRESET and USER CUSTOM tests search
                                            ' next.
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' Holds only the latest reply, so the loop tests below
                                            ' look at one exchange rather than the whole
                                            ' accumulated text. It is declared inside this Case,
                                            ' which lets the TYPE2 CUSTOM case declare its own
                                            ' variable with the same name.
                                            Dim KeyLCD3n As String
                                            ' InStr searches all of scantemp, so PRESET anywhere
                                            ' in the text so far selects this path. It is tested
                                            ' before USER CUSTOM, so it wins if both appear.
                                            If InStr(scantemp, "PRESET", CompareMethod.Text) > 0 Then
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr)
                                            ElseIf InStr(scantemp, "USER CUSTOM", CompareMethod.Text) > 0 Then
                                                idx = 0
                                                Do
                                                    ' Each reply is kept in KeyLCD3n for the EDIT FLEET
                                                    ' MAP test and is also appended to scantemp.
                                                    KeyLCD3n = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                    scantemp = scantemp & KeyLCD3n
                                                    idx += 1
                                                    ' At most 11 passes; the eleventh exits before
                                                    ' DoEvents and before the Until test.
                                                    If idx = 11 Then Exit Do
                                                    Application.DoEvents()
                                                Loop Until InStr(KeyLCD3n, "EDIT FLEET MAP", CompareMethod.Text) > 0
                                            End If
                                            ' Selects the table with KEY02 2, and its reply is
                                            ' dropped.
                                            fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr)
                                            ' count starts at 1 and the loop repeats while count
                                            ' is at most 36 after the increment. The body
                                            ' therefore runs with count 1 through 36 and stops
                                            ' when count reaches 37: exactly 36 KEY04 steps, each
                                            ' appending an LCD4 and LCD2 read.
                                            Dim count As Integer = 1
                                            Do
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                                count = count + 1
                                            Loop While count <= 36
                                            ' Sends KEY11 until a reply shows TRUNK TYPE, at most
                                            ' 5 times. These replies are not added to scantemp, so
                                            ' they do not change its length.
                                            idx = 0
                                            Do
                                                KeyLCD3n = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                idx += 1
                                                ' The fifth pass exits before DoEvents and the test,
                                                ' so at most five KEY11 are sent even if TRUNK TYPE
                                                ' never appears.
                                                If idx = 5 Then Exit Do
                                                Application.DoEvents()
                                            Loop Until InStr(KeyLCD3n, "TRUNK TYPE", CompareMethod.Text) > 0
                                            ' These labelled settings use different KEY02 digits
                                            ' from the TYPE1 branch: ACTIVITY on 8, ICALL on 9 and
                                            ' SBIT on 0. The two scripts cannot be swapped by
                                            ' label alone.
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' ENDCODE and CCPLAN are reached by KEY08 then KEY04
                                            ' after KEY11, not by a KEY02 digit.
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "CCPLAN" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' The replies to the closing KEY11 pair are appended.
                                            ' After them, the next bank's SELECT BANK check must
                                            ' pass.
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Same as TYPE1 CUSTOM without the preset/user-custom
                                        ' step: one KEY04 with an LCD4 read, then the 36-entry
                                        ' table, the TRUNK TYPE search and the labelled settings.
                                        Case "TYPE2 CUSTOM"
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr)
                                            Dim KeyLCD3n As String
                                            ' Runs 36 times for the same reason as in the TYPE1
                                            ' CUSTOM case.
                                            Dim count As Integer = 1
                                            Do
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                                count = count + 1
                                            Loop While count <= 36
                                            idx = 0
                                            Do
                                                KeyLCD3n = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                idx += 1
                                                If idx = 5 Then Exit Do
                                                Application.DoEvents()
                                            Loop Until InStr(KeyLCD3n, "TRUNK TYPE", CompareMethod.Text) > 0
                                            ' Same keys and labels as the TYPE1 CUSTOM settings,
                                            ' ending with ENDCODE and CCPLAN through KEY08 and
                                            ' KEY04.
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "CCPLAN" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Unlisted type: three KEY11 are sent, and the bank keeps
                                        ' only its prefix, first reply and TRUNKTYPE section.
                                        Case Else
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    End Select
                                Case Else
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                            End Select
                        Case Else
                            Exit For
                    End Select
                    ' Stored and processed per bank exactly as in the BC250D case.
                    delayed(k - 1) = scantemp
                    ProcessDLTrunk(delayed, k - 1)
                Next k

            ' This model uses different display reads: replies come from LCD LINE1, LCD LINE2 and
            ' LCD FRQ. No labels are inserted and there is no ON check, so fixed offsets and reply
            ' order alone locate the values.
            Case RadioType.BC780XLT
                ' Opens with KEY11 then KEY02 3, unlike the KEY02 2 pair used by the other models.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 3" & vbCr)
                For k = starting To ending
                    If ProgressBar1.Maximum >= (k - starting + 1) Then ProgressBar1.Value = k - starting + 1
                    Application.DoEvents()
                    scantemp = fMain.TxrxSerialPortDLULModes("LCD LINE2" & vbCr)
                    ' The SELECT BANK text sits at characters 10 to 20 of this model's LCD LINE2
                    ' reply, not 7 to 17.
                    Select Case Mid(scantemp, 10, 11)
                        Case "SELECT BANK"
                            ' Enters the bank and reads LCD LINE1, which carries the trunk type at
                            ' a fixed position.
                            tempdata = fMain.TxrxSerialPortDLULModes("KEY02 " & k.ToString.Replace("10", "0") & vbCr & "KEY04" & vbCr & "LCD LINE1" & vbCr)
                            scantemp = k.ToString.Replace("10", "0") & ":" & tempdata
                            ' The prefix is two characters, so position 19 of scantemp is
                            ' character 17 of tempdata. Thirteen characters are taken and trimmed,
                            ' so TYPE1 padded with spaces still matches TYPE1. Bank 10 lines up
                            ' too, because its prefix 0: is also two characters.
                            itype = Mid(scantemp, 19, 13).Trim
                            ' With no separate ON check, any itype not listed, including an empty
                            ' one, takes Case Else and stores just the prefix and first reply.
                            Select Case itype
                                Case "TYPE1"
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD LINE2" & vbCr)
                                    ' Offset 63 counts from the start of scantemp, prefix
                                    ' included, so it stays valid only while the earlier replies
                                    ' keep their length.
                                    If Mid(scantemp, 63, 6) = "PRESET" Then
                                        ' PRESET takes a single KEY04 step, and its reply is
                                        ' appended.
                                        scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ElseIf Mid(scantemp, 63, 11) = "USER CUSTOM" Then
                                        ' Walks user-custom entries until DELAY appears anywhere
                                        ' in scantemp, at most 11 exchanges, with each LCD LINE1
                                        ' and LCD LINE2 reply kept.
                                        idx = 0
                                        Do
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD LINE1" & vbCr & "LCD LINE2" & vbCr)
                                            idx += 1
                                            If idx = 11 Then Exit Do
                                            Application.DoEvents()
                                        Loop Until InStr(scantemp, "DELAY", CompareMethod.Text) > 0
                                    End If
                                    ' One exchange reads five settings in turn, each selected by a
                                    ' KEY02 digit and followed by KEY11, and ends with two more
                                    ' KEY11. The replies arrive joined and unlabelled, so their
                                    ' order here is their only identity.
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 3" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 7" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 8" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 9" & vbCr & "LCD LINE2" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                ' Type 2 800/900 read the same five settings plus one more on
                                ' KEY02 0; the reply to the first KEY11 is dropped.
                                Case "TYPE2 800", "TYPE2 900"
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr)
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 3" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 7" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 8" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 9" & vbCr & "LCD LINE2" & vbCr & "KEY11" & vbCr & "KEY02 0" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                ' The next three exchanges send twelve KEY04 steps and read LCD
                                ' LINE2 and LCD FRQ after each step from the second on: eleven
                                ' pairs in all, appended without labels.
                                Case "TYPE2 VHF", "TYPE2 UHF"
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr)
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr)
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr & "KEY04" & vbCr & "LCD LINE2" & vbCr & "LCD FRQ" & vbCr)
                                    ' Three KEY11, then the first three settings. The remaining
                                    ' two settings and the closing KEY11 pair follow in the next
                                    ' exchange.
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr & "KEY02 2" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 3" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 7" & vbCr & "LCD LINE1" & vbCr)
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 9" & vbCr & "LCD LINE2" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                ' EDCS reads four settings, on KEY02 2, 3, 7 and 8, the last one
                                ' from LCD LINE2.
                                Case "EDCS WIDE", "EDCS NARROW"
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr)
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 3" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 7" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 8" & vbCr & "LCD LINE2" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                ' LT reads only the settings on KEY02 2 and 3 before the closing
                                ' KEY11 pair.
                                Case "LT"
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr)
                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 3" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                ' Unlisted type: two KEY11 are sent, and the bank is stored with
                                ' its prefix and first reply.
                                Case Else
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                            End Select
                        ' Same early stop as the other models when the bank prompt is missing.
                        Case Else
                            Exit For
                    End Select
                    delayed(k - 1) = scantemp
                    ProcessDLTrunk(delayed, k - 1)
                Next k

            ' Both models share one script. Compared with BC296D, it adds a RECORD section on
            ' KEY02 5 and moves ACTIVITY, ICALL and SBIT to keys 8, 9 and 0. The branches that
            ' read ENDCODE, CCPLAN or EDCSIDFORM reach them through KEY08 then KEY04.
            Case RadioType.BC785D, RadioType.BC796D
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 2" & vbCr & "KEY02 2" & vbCr)
                For k = starting To ending
                    If ProgressBar1.Maximum >= (k - starting + 1) Then ProgressBar1.Value = k - starting + 1
                    Application.DoEvents()
                    scantemp = fMain.TxrxSerialPortDLULModes("LCD4" & vbCr)
                    ' Same characters 7 to 17 test; any other text ends the loop for all remaining
                    ' banks.
                    Select Case Mid(scantemp, 7, 11)
                        Case "SELECT BANK"
                            tempdata = fMain.TxrxSerialPortDLULModes("KEY02 " & k.ToString.Replace("10", "0") & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                            scantemp = k.ToString.Replace("10", "0") & ":" & tempdata
                            Select Case GetRadioData(scantemp, "LCD3", 3)
                                Case "ON"
                                    scantemp = scantemp & vbCr & "TRUNKTYPE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                    ' Trunk type names here follow the BC296D set, including the
                                    ' two CUSTOM types.
                                    Select Case GetRadioData(scantemp, "TRUNKTYPE", 3)
                                        Case "TYPE1"
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' Same offset 240 test. The TRUNKTYPE label and the
                                            ' earlier replies must keep their lengths for it to
                                            ' land on PRESET or USER CUSTOM.
                                            If Mid(scantemp, 240, 6) = "PRESET" Then
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                            ElseIf Mid(scantemp, 240, 11) = "USER CUSTOM" Then
                                                idx = 0
                                                Do
                                                    scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                    idx += 1
                                                    If idx = 11 Then Exit Do
                                                    Application.DoEvents()
                                                Loop Until InStr(scantemp, "TRUNK CHANNEL", CompareMethod.Text) > 0
                                            End If
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' RECORD is read with KEY02 5, a section the BC250D
                                            ' and BC296D scripts do not have.
                                            scantemp = scantemp & vbCr & "RECORD" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 5" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' ENDCODE and CCPLAN in this branch use KEY08 then
                                            ' KEY04, unlike the KEY02 0 and KEY04 pair of the
                                            ' BC296D TYPE1 script.
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "CCPLAN" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' Closing KEY11 pair with the replies kept; the next
                                            ' bank's SELECT BANK check depends on it.
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        Case "TYPE2/P25 800", "TYPE2/P25 900"
                                            ' The reply to the first KEY11 pair is dropped before
                                            ' the seven labelled sections.
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "RECORD" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 5" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "CCPLAN" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Twelve KEY04 steps, one per exchange. The first reads
                                        ' only LCD4 and the rest read LCD4 and LCD2, matching the
                                        ' twelve steps the other models pack into four exchanges.
                                        Case "TYPE2/P25 UHF", "TYPE2/P25 VHF"
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            ' Four KEY11 replies stay in the string before the
                                            ' labelled settings.
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "RECORD" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 5" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' UHF/VHF read ENDCODE but no CCPLAN, unlike the
                                            ' 800/900 branch.
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        Case "EDCS WIDE", "EDCS NARROW", "EDCS SCT."
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "RECORD" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 5" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' EMERGENCY takes key 0 here, the key SBIT uses in the
                                            ' Type branches of this model.
                                            scantemp = scantemp & vbCr & "EMERGENCY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' EDCSIDFORM reads only LCD4, reached by KEY08 and
                                            ' KEY04.
                                            scantemp = scantemp & vbCr & "EDCSIDFORM" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        Case "LT"
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "RECORD" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 5" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' LT ends after RECORD and ACTIVITY, with the closing
                                            ' KEY11 pair appended.
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Same TYPE1 CUSTOM sequence as the BC296D script, with
                                        ' the RECORD section added and KEY02 5 shifting the later
                                        ' keys.
                                        Case "TYPE1 CUSTOM"
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            ' Holds the latest reply only; the EDIT FLEET MAP and
                                            ' TRUNK TYPE tests look at it, not at the whole
                                            ' scantemp.
                                            Dim InitialKeyLCD3 As String
                                            ' PRESET is searched in all of scantemp and wins over
                                            ' USER CUSTOM if both appear.
                                            If InStr(scantemp, "PRESET", CompareMethod.Text) > 0 Then
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr)
                                            ElseIf InStr(scantemp, "USER CUSTOM", CompareMethod.Text) > 0 Then
                                                idx = 0
                                                Do
                                                    InitialKeyLCD3 = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                    scantemp = scantemp & InitialKeyLCD3
                                                    idx += 1
                                                    ' At most 11 passes; the eleventh exits before
                                                    ' DoEvents and the Until test.
                                                    If idx = 11 Then
                                                        Exit Do
                                                    End If
                                                    Application.DoEvents()
                                                Loop Until InStr(InitialKeyLCD3, "EDIT FLEET MAP", CompareMethod.Text) > 0
                                            End If
                                            ' Selects the table with KEY02 2, and its reply is
                                            ' dropped.
                                            fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr)
                                            ' Exactly 36 table steps, each KEY04 followed by LCD4
                                            ' and LCD2 reads appended to the string.
                                            For count As Integer = 1 To 36 Step 1
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            Next
                                            ' Up to five KEY11 exchanges until a reply shows TRUNK
                                            ' TYPE. These replies are not kept, so scantemp does
                                            ' not grow here.
                                            idx = 0
                                            Do
                                                InitialKeyLCD3 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                idx += 1
                                                If idx = 5 Then
                                                    Exit Do
                                                End If
                                                Application.DoEvents()
                                            Loop Until InStr(InitialKeyLCD3, "TRUNK TYPE", CompareMethod.Text) > 0
                                            ' Labelled settings in the same key order as the TYPE1
                                            ' branch of this model, RECORD included.
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "RECORD" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 5" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "CCPLAN" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Same as TYPE1 CUSTOM without the preset check: one KEY04
                                        ' read, 36 table steps, the TRUNK TYPE search and the
                                        ' labelled settings.
                                        Case "TYPE2 CUSTOM"
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr)
                                            Dim InitialKeyLCD3 As String
                                            ' Runs with count 1 through 36, so exactly 36 steps.
                                            For count As Integer = 1 To 36 Step 1
                                                scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "LCD4" & vbCr & "LCD2" & vbCr)
                                            Next
                                            idx = 0
                                            Do
                                                InitialKeyLCD3 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                                idx += 1
                                                If idx = 5 Then
                                                    Exit Do
                                                End If
                                                Application.DoEvents()
                                            Loop Until InStr(InitialKeyLCD3, "TRUNK TYPE", CompareMethod.Text) > 0
                                            scantemp = scantemp & vbCr & "DELAY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "RECORD" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 5" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ACTIVITY" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 8" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ICALL" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 9" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "SBIT" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 0" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "ENDCODE" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & vbCr & "CCPLAN" & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY08" & vbCr & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                            scantemp = scantemp & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                        ' Unlisted type: three KEY11 are sent, and the bank keeps
                                        ' its prefix, first reply and TRUNKTYPE section.
                                        Case Else
                                            fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    End Select
                                ' For a value other than ON, two KEY11 are sent, and the bank is
                                ' stored with its prefix and first reply.
                                Case Else
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                            End Select
                        ' Missing bank prompt ends the loop; banks read so far have already been
                        ' processed.
                        Case Else
                            Exit For
                    End Select

                    ' The bank's text is stored before the call, so ProcessDLTrunk receives the
                    ' array with the newest slot filled.
                    delayed(k - 1) = scantemp
                    ProcessDLTrunk(delayed, k - 1)
                Next k
        End Select

        ' Runs once after all banks, whatever ended the loop, and only when DynTBS_A exists.
        If Not DynDB_A.DynTBS_A Is Nothing Then DynDB_A.DynTBS_A.Updates()
        ' Always sent last: after a full run, after an early Exit For, or when _RadioType matched
        ' no case.
        RadioSpecific.RS_SendOutOfMenu()
    End Sub
End Class
