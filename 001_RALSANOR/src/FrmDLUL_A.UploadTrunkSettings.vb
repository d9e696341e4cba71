Option Compare Text

Partial Public Class FrmDLUL_A
    Inherits BaseForm

    ''' <summary>
    ''' Uploads the trunked settings of banks starting through ending to the scanner in _RadioType
    ''' by pressing its keys and reading its display. Banks are numbered from 1. Each step assumes
    ''' the scanner is on the screen that the previous presses led to, so the order of presses
    ''' within a case must not change. Under Option Compare Text, Select Case, = and InStr in this
    ''' file ignore case. String.Contains does not.
    ''' </summary>
    Private Sub ULTBS(ByVal starting As Integer, ByVal ending As Integer)
        ' Maximum is the number of banks, e.g. starting 3 and ending 7 gives 5. If ending is below
        ' starting - 1 the value is negative, and ProgressBar throws ArgumentOutOfRangeException.
        ProgressBar1.Maximum = ending - starting + 1
        ' x, c, d, e, f and G1, G2, L1 are shared by every model and step. d is reused as a loop
        ' counter inside the fleet-map and polling steps, so it holds no value from one step to
        ' the next.
        Dim x As Integer
        ' f is only the counter of the loops that press KEY11 up to four times while looking for
        ' TRUNK TYPE, and nothing reads its value after those loops end.
        Dim f As Integer
        ' c plays several roles within one bank: the preset number read from the display, then the
        ' signed number of steps to the wanted map, then the position of BLOCK in the display
        ' text, and in the BC250D second pass the FB entry index. It is only assigned in the
        ' PRESET branch when the two characters are numeric, so otherwise it is left as it was.
        Dim c As Integer
        ' d holds the wanted preset number, or 17 for CUSTOM, then the block number parsed from
        ' the display. It is also the counter of the polling loops and of the key-press loops, and
        ' each of those overwrites it.
        Dim d As Integer
        ' e starts as the position of SIZE CODE in the display text, then becomes the size code
        ' shown, then the signed difference from the wanted block size that decides how many
        ' presses go out.
        Dim e As Integer
        ' G1 gathers command lines, each ended by vbCr, so that several presses go out in a single
        ' TxrxSerialPortDLULModes call. The bank loop empties it before each bank's trunk type is
        ' chosen.
        Dim G1 As String
        ' G2 holds short pieces cut from the display, such as the block digit or the two-digit
        ' size code. In the custom base-configuration loops it also holds the reply that carries
        ' LCD2 for the offset direction check.
        Dim G2 As String
        ' L1 holds the most recent display text read back. In the fleet-map steps it is cut down
        ' to the two preset characters, and in the polling loops each pass replaces it with a
        ' fresh read of both display lines.
        Dim L1 As String
        ' Each model has its own key layout and display lines. A _RadioType not listed here sends
        ' nothing before RS_SendOutOfMenu.
        Select Case _RadioType
            ' BC250D reads LCD3 and LCD4 and keys no fleet map in the menu. Fleet maps and the
            ' Type 1 plan go out as commands in a second pass after all banks.
            Case RadioType.BC250D
                ' Opening presses before the first bank. The loop below expects them to leave
                ' SELECT BANK on LCD4.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 2" & vbCr & "KEY02 2" & vbCr)
                ' x runs from starting to ending inclusive. When starting is greater than ending
                ' the body never runs, but the opening presses before the loop and the exit
                ' presses after it are still sent. The second pass below reuses x.
                For x = starting To ending
                    ' ProgressBar.Value must not exceed Maximum, which holds the number of banks.
                    If ProgressBar1.Maximum >= (x - starting + 1) Then ProgressBar1.Value = x - starting + 1
                    ' DoEvents lets the form repaint and handle queued events between banks,
                    ' including clicks on other controls while the upload runs.
                    Application.DoEvents()
                    ' Banks are numbered from 1 while TBS is indexed from 0. starting must be at
                    ' least 1, and ending no more than the number of entries in TBS.
                    With TBS(x - 1)
                        ' Before each bank LCD4 must show SELECT BANK. If it does not, the scanner
                        ' is not where this sequence expects, and the remaining banks of this pass
                        ' are skipped.
                        If InStr(fMain.TxrxSerialPortDLULModes("LCD4" & vbCr), "SELECT BANK") = 0 Then
                            ' Exit For leaves only this loop, so control goes on to the three
                            ' KEY11 presses and the second pass. The progress bar keeps the value
                            ' already set for the bank whose check failed.
                            Exit For
                        Else
                            ' Bank numbers go out as one digit, and bank 10 is sent as 0: "10"
                            ' becomes "0", while 1 to 9 are unchanged. KEY04 then enters the
                            ' chosen bank.
                            fMain.TxrxSerialPortDLULModes("KEY02 " & _
                                                          x.ToString.Replace("10", "0") & vbCr & "KEY04" & vbCr)
                            ' G1 collects the flag presses for this bank, and each case sends it
                            ' in one call at its end.
                            G1 = String.Empty
                            ' Matching ignores case under Option Compare Text, so "motorola type
                            ' 1" picks the same case.
                            Select Case .TrunkType
                                Case "OFF"
                                    ' Trunking off is a single KEY02 2 with no closing KEY11. The
                                    ' next bank still expects SELECT BANK on LCD4.
                                    fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr)
                                ' Unlike the 800 and 900 case below, no CCPlan is keyed in this
                                ' menu sequence. The plan for Type 1 reaches the scanner only as a
                                ' TCN or TCF command in the second pass.
                                Case "MOTOROLA TYPE 1"
                                    ' The trunk type is set with KEY02 1 followed by the digit
                                    ' that ConvertULTrunk returns for .TrunkType. Every non-custom
                                    ' case starts this way.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & ConvertULTrunk(.TrunkType) & vbCr)
                                    ' No fleet map is keyed here; it goes out as FB commands in
                                    ' the second pass. Only in this case do three KEY11 presses
                                    ' come between the trunk type and the flags.
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    ' An empty Delay sends nothing, so the scanner keeps its
                                    ' current delay. The same holds for ICall below.
                                    If .Delay <> String.Empty Then
                                        ' With Delay set, two presses join G1: KEY02 4 selects
                                        ' item 4, and the next KEY02 carries whatever
                                        ' RS_ConvertULDelay_A returns for .Delay.
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    ' ActivityID, Sbit and EndCode are always sent, 1 for True and
                                    ' 2 for False, so the scanner's value is always overwritten.
                                    If .ActivityID = True Then
                                        ' With ActivityID True, G1 gains "KEY02 7" and "KEY02 1",
                                        ' each ended by vbCr. False gives "KEY02 7" then "KEY02
                                        ' 2", so item 7 is visited either way.
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' ConvertULTrunk also turns the ICall setting into the digit
                                    ' to press.
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    ' Sbit uses item 9 and EndCode item 0, and both are answered
                                    ' with 1 or 2. With Sbit True and EndCode False the two add
                                    ' KEY02 9, KEY02 1, KEY02 0, KEY02 2 in that order.
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    ' The closing KEY11 must bring LCD4 back to SELECT BANK.
                                    ' Otherwise the next bank's check ends the pass.
                                    G1 = G1 & "KEY11" & vbCr
                                    ' The whole flag sequence, ending in KEY11, goes out in one
                                    ' call and its reply is not read. The next bank's LCD4 read is
                                    ' the only check that these presses landed where expected.
                                    fMain.TxrxSerialPortDLULModes(G1)

                                ' The 800 and 900 types need no base-frequency entry. The flags
                                ' follow the trunk type directly.
                                Case "MOTOROLA TYPE 2 800", "MOTOROLA TYPE 2 900"
                                    ' For these types the trunk type is the only press before the
                                    ' flags. There are no three KEY11 presses as in Type 1, and no
                                    ' polling loop.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                                                    ConvertULTrunk(.TrunkType) & vbCr)
                                    ' Delay is optional here as well. An empty Delay leaves item 4
                                    ' untouched, and the next flag starts straight after the
                                    ' trunk-type presses.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    ' ActivityID on item 7 is written on every bank of these
                                    ' types, with 1 for True and 2 for False.
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' Item 8 is only visited when ICall is non-empty, and its
                                    ' digit comes from ConvertULTrunk like the trunk type.
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' EndCode on item 0 is always written before the optional plan
                                    ' below.
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' An empty CCPlan adds neither the KEY04 nor a plan digit, and
                                    ' these types get no plan command in the second pass either.
                                    If .CCPlan <> String.Empty Then
                                        ' The plan is reached with KEY04 instead of a digit and
                                        ' comes after EndCode, so it must stay last before KEY11.
                                        ' ConvertULTrunkCCPlan gets the trunk type as well as the
                                        ' plan name.
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    ' KEY11 is appended after the optional plan, so it is the last
                                    ' press whether or not a plan was sent.
                                    G1 = G1 & "KEY11" & vbCr
                                    ' With every optional field empty, this call still carries the
                                    ' ActivityID, Sbit and EndCode pairs plus KEY11, seven lines
                                    ' in all.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' The VHF and UHF types also need base frequency, spacing and
                                ' offset for entries 1 to 3. The polling loop enters them before
                                ' the flags.
                                Case "MOTOROLA TYPE 2 VHF", "MOTOROLA TYPE 2 UHF"
                                    ' KEY02 1 and the ConvertULTrunk digit choose the type. The
                                    ' separate KEY04 call after it leads into the screens that the
                                    ' polling loop answers.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)
                                    ' One KEY04 before polling. From here on the loop reacts to
                                    ' whatever LCD3 and LCD4 show, not to a fixed sequence.
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' Polls the display up to 50 times and answers whichever entry
                                    ' screen it shows. Skipped or repeated screens therefore do
                                    ' not put the sequence out of step. The cap ends the loop if
                                    ' the display never shows a known label. Unknown text is
                                    ' polled again without a key press, and each poll counts
                                    ' toward the 50.
                                    For d = 1 To 50
                                        ' DoEvents runs on every poll, since one bank may take up
                                        ' to 50 serial exchanges in this loop.
                                        Application.DoEvents()
                                        ' LCD3 and LCD4 come back as one string, so a label is
                                        ' found whichever of the two lines shows it.
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD3" & vbCr & "LCD4" & vbCr)
                                        ' An ERROR screen is answered with another KEY04 and the
                                        ' loop polls again.
                                        If InStr(L1, "ERROR") > 0 Then
                                            ' ERROR is tested before any label, so a reply that
                                            ' shows ERROR together with a label is treated only as
                                            ' an error on that poll.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            ' BASE CONFIG 1 ends the loop at once, so no base
                                            ' frequency, spacing or offset is keyed for this bank.
                                            ' The later BASE CONFIG screens are only passed with
                                            ' KEY04.
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQUENCY 1") > 0 Then
                                            ' FormatBaseFreqA formats the stored frequency before
                                            ' it is keyed. The trailing KEY04 is what moves the
                                            ' scanner to the next screen before the next poll.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY1") > 0 Then
                                            ' The spacing is keyed as stored, without formatting.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL1") > 0 OrElse InStr(L1, "OFFSET CHANNEL 1") > 0 Then
                                            ' The sign is dropped and the number padded to three
                                            ' digits. "-12" becomes "012" and "5" becomes "005".
                                            ' An empty field becomes "000" because Val returns 0.
                                            ' Val stops at the first character that is not part of
                                            ' a number. Both spellings of the label, with and
                                            ' without a space before the digit, lead here.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            ' BASE CONFIG 2 and 3 are only passed with KEY04, so
                                            ' entries 2 and 3 are filled in the same loop.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 2") > 0 Then
                                            ' Entry 2 is handled like entry 1, now with BaseFreq2.
                                            ' Each handled screen gets exactly one call: the value
                                            ' keys followed by KEY04.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY2") > 0 Then
                                            ' SpaceFreq2 goes to InsertKey unformatted, like
                                            ' SpaceFreq1.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL2") > 0 OrElse InStr(L1, "OFFSET CHANNEL 2") > 0 Then
                                            ' OffsetChan2 is cleaned the same way as entry 1: "-3"
                                            ' becomes "003" and "45" becomes "045".
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            ' KEY04 alone passes BASE CONFIG 3, and the next poll
                                            ' then reads whatever screen follows.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 3") > 0 Then
                                            ' BaseFreq3 goes through FormatBaseFreqA, as entries 1
                                            ' and 2 do.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY3") > 0 Then
                                            ' SpaceFreq3 is keyed as stored.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL3") > 0 OrElse InStr(L1, "OFFSET CHANNEL 3") > 0 Then
                                            ' Format pads but never shortens, so a four-digit
                                            ' value such as "1234" is keyed as all four digits,
                                            ' while "120" stays "120".
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                            ' Offset channel 3 is the last entry screen for this
                                            ' type. The loop ends as soon as it is written instead
                                            ' of polling on.
                                            Exit For
                                        End If
                                    Next

                                    ' Presses KEY11 and reads LCD3 up to four times, until TRUNK
                                    ' TYPE shows. The flag keys below expect that screen. If it
                                    ' never shows, the flags are still sent.
                                    For f = 1 To 4
                                        ' Each try sends KEY11 and reads LCD3 in the same call, so
                                        ' the text tested is the screen that this press reached.
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr)
                                        ' If TRUNK TYPE shows after the second press, f stops at 2
                                        ' and only two KEY11 presses were sent.
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next

                                    ' The flags are set only after TRUNK TYPE has been seen again,
                                    ' or after four tries.
                                    If .Delay <> String.Empty Then
                                        ' From here the flags match the 800 and 900 case, with no
                                        ' plan added.
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    ' ActivityID is again written on item 7 regardless of its
                                    ' value.
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    ' Sbit and EndCode follow on items 9 and 0, as in the other
                                    ' Motorola cases of this model.
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' Flags and KEY11 go out together once the TRUNK TYPE search
                                    ' has finished, whether or not it found the label.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' The EDACS types use digit 9 for Emergency and digit 0 for AFS,
                                ' where the Motorola cases use those digits for Sbit and EndCode.
                                Case "EDACS WIDE", "EDACS NARROW", "EDACS SCAT"
                                    ' EDACS types get no polling loop and no plan. The trunk type
                                    ' is followed directly by the flags.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)

                                    ' An empty Delay leaves item 4 as the scanner has it.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    ' ActivityID on item 7 is shared with the Motorola cases.
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' ICall on item 8 is optional, as in the Motorola cases.
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    ' Emergency and AFS are always sent, 1 for True and 2 for
                                    ' False.
                                    If .Emergency = True Then
                                        ' Emergency True adds KEY02 9 then KEY02 1. Sbit and
                                        ' EndCode are never sent for these types.
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' AFS True adds KEY02 0 then KEY02 1, and False sends 2 in its
                                    ' place.
                                    If .AFS = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    G1 = G1 & "KEY11" & vbCr
                                    ' The reply is not read. The next bank's SELECT BANK check
                                    ' comes next.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' LT banks set only Delay and ActivityID.
                                Case "LT"
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
      ConvertULTrunk(.TrunkType) & vbCr)

                                    ' Delay is item 4, the same as in the other cases of this
                                    ' model.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    ' With Delay empty and ActivityID False, G1 ends up as KEY02
                                    ' 7, KEY02 2 and KEY11, three lines.
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' The LT sequence goes out in one call like the others.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' Any other TrunkType, including an empty one, leaves the bank's
                                ' trunk settings untouched and presses KEY11 twice.
                                Case Else
                                    ' Case Else is also reached by the P25 and custom type names,
                                    ' since this model has no case for them.
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                            End Select
                        End If
                    End With
                Next

                ' Leaves the menus before the second pass, which sends text commands instead of
                ' key presses.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)

                ' Second pass for this model. For Motorola Type 1 banks, it sends the fleet map
                ' and the control-channel plan as text commands addressed by bank letter, not as
                ' key presses. It covers the whole range starting to ending, even when the first
                ' pass stopped early.
                For x = starting To ending
                    ' This pass neither updates the progress bar nor checks SELECT BANK. It
                    ' addresses each bank by its letter and needs TBS to hold entries for the
                    ' whole range.
                    With TBS(x - 1)
                        ' c numbers the FB entries from 0, in the order LookupPreset returns them.
                        c = 0
                        ' G1 restarts for each bank, together with c just above, so one bank's FB
                        ' lines never carry into the next.
                        G1 = String.Empty
                        ' Fleet maps and plans are sent only for Motorola Type 1 banks. Other
                        ' banks produce no commands in this pass.
                        If .TrunkType = "MOTOROLA TYPE 1" Then
                            ' PRESET is tested before CUSTOM. A FleetMap containing neither sends
                            ' no FB lines, but the plan below is still handled.
                            If InStr(.FleetMap, "PRESET") > 0 Then
                                ' The preset number comes from characters 8-9 of FleetMap: "PRESET
                                ' 04" passes "04".
                                For Each itm As String In LookupPreset(Mid(.FleetMap, 8, 2))
                                    ' Chr(x + 64) turns the bank number into its letter: bank 1 is
                                    ' "A" and bank 10 is "J".
                                    G1 = G1 & "FB " & Chr(x + 64) & " " & c.ToString & " " & itm & vbCr
                                    ' Three preset items on bank 2 give FB B 0, FB B 1 and FB B 2,
                                    ' each followed by its item text.
                                    c = c + 1
                                Next
                                ' All FB lines for the bank go out in one call.
                                fMain.TxrxSerialPortDLULModes(G1)
                            ElseIf InStr(.FleetMap, "CUSTOM") > 0 Then
                                ' Custom sizes are sent from BlockSize8 down to BlockSize1. Field
                                ' N goes out as block index N - 1, padded to two digits:
                                ' BlockSize3 = "7" on bank 1 becomes "FB A 2 07". Non-numeric
                                ' sizes are left out.
                                If IsNumericStr(.BlockSize8) Then G1 = G1 & "FB " & Chr(x + 64) & " 7 " _
                                    & .BlockSize8.PadLeft(2, "0") & vbCr
                                ' Each line checks only its own field, so a bank with only
                                ' BlockSize1 and BlockSize2 numeric sends just two lines, index 1
                                ' and then index 0.
                                If IsNumericStr(.BlockSize7) Then G1 = G1 & "FB " & Chr(x + 64) & " 6 " _
                                    & .BlockSize7.PadLeft(2, "0") & vbCr
                                If IsNumericStr(.BlockSize6) Then G1 = G1 & "FB " & Chr(x + 64) & " 5 " _
                                    & .BlockSize6.PadLeft(2, "0") & vbCr
                                If IsNumericStr(.BlockSize5) Then G1 = G1 & "FB " & Chr(x + 64) & " 4 " _
                                    & .BlockSize5.PadLeft(2, "0") & vbCr
                                ' BlockSize4 goes out as index 3: "12" on bank 4 gives "FB D 3
                                ' 12".
                                If IsNumericStr(.BlockSize4) Then G1 = G1 & "FB " & Chr(x + 64) & " 3 " _
                                    & .BlockSize4.PadLeft(2, "0") & vbCr
                                If IsNumericStr(.BlockSize3) Then G1 = G1 & "FB " & Chr(x + 64) & " 2 " _
                                    & .BlockSize3.PadLeft(2, "0") & vbCr
                                If IsNumericStr(.BlockSize2) Then G1 = G1 & "FB " & Chr(x + 64) & " 1 " _
                                    & .BlockSize2.PadLeft(2, "0") & vbCr
                                ' PadLeft keeps longer values as they are: "12" stays "12", and
                                ' only one-character sizes gain a leading 0. The "0" argument is
                                ' taken as the character 0.
                                If IsNumericStr(.BlockSize1) Then G1 = G1 & "FB " & Chr(x + 64) & " 0 " _
                                    & .BlockSize1.PadLeft(2, "0") & vbCr
                                ' The custom FB lines for the bank go out in one call, even when
                                ' no size was numeric and G1 is empty.
                                fMain.TxrxSerialPortDLULModes(G1)
                            End If
                            ' Only "PLAN 1" to "PLAN 4" send TCN with the matching P number. Any
                            ' other non-empty CCPlan sends TCF. An empty CCPlan sends neither, and
                            ' the scanner keeps its setting.
                            If .CCPlan <> String.Empty Then
                                ' Bank 3 with CCPlan "PLAN 2" sends "TCN C P2", and with "PLAN 5"
                                ' it sends "TCF C".
                                Select Case .CCPlan
                                    Case "PLAN 1"
                                        ' Each TCN line goes out in its own call, after any FB
                                        ' lines for the same bank.
                                        fMain.TxrxSerialPortDLULModes("TCN " & Chr(x + 64) & " P1" & vbCr)
                                    Case "PLAN 2"
                                        fMain.TxrxSerialPortDLULModes("TCN " & Chr(x + 64) & " P2" & vbCr)
                                    Case "PLAN 3"
                                        fMain.TxrxSerialPortDLULModes("TCN " & Chr(x + 64) & " P3" & vbCr)
                                    Case "PLAN 4"
                                        fMain.TxrxSerialPortDLULModes("TCN " & Chr(x + 64) & " P4" & vbCr)
                                    Case Else
                                        ' Plan names other than PLAN 1 to 4 fall through to TCF.
                                        fMain.TxrxSerialPortDLULModes("TCF " & Chr(x + 64) & vbCr)
                                End Select
                            End If
                        End If
                    End With
                Next
            ' BC296D uses the same opening presses and SELECT BANK check as BC250D. It keys the
            ' fleet map in the menu and adds P25 and custom Type 1 and Type 2 cases. A second pass
            ' sends only the plan command.
            Case RadioType.BC296D
                ' Same opening as BC250D. The loop expects SELECT BANK on LCD4 afterwards.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 2" & vbCr & "KEY02 2" & vbCr)
                ' Same bank loop as BC250D, and x is reused by the plan pass that follows it.
                For x = starting To ending
                    ' Starting 3 and ending 7 set Maximum to 5, and bank 7 sets Value to 5, so
                    ' within this loop the check never holds a value back.
                    If ProgressBar1.Maximum >= (x - starting + 1) Then ProgressBar1.Value = x - starting + 1
                    Application.DoEvents()
                    With TBS(x - 1)
                        ' A missing SELECT BANK ends this pass only. The plan pass after it still
                        ' runs over the whole range.
                        If InStr(fMain.TxrxSerialPortDLULModes("LCD4" & vbCr), "SELECT BANK") = 0 Then
                            Exit For
                        Else
                            ' Bank 10 goes out as 0, and KEY04 enters the bank, as on BC250D.
                            fMain.TxrxSerialPortDLULModes("KEY02 " & _
                                                          x.ToString.Replace("10", "0") & vbCr & "KEY04" & vbCr)
                            ' G1 is emptied per bank before the type is chosen. The Type 1
                            ' fleet-map steps below reuse it for their own presses.
                            G1 = String.Empty
                            Select Case .TrunkType
                                ' OFF presses KEY02 2 alone, as on BC250D, and sets no flags.
                                Case "OFF"
                                    fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr)
                                ' Type 1 on this model keys the fleet map through the display
                                ' instead of FB commands, while its plan still goes out in the
                                ' second pass.
                                Case "MOTOROLA TYPE 1"
                                    ' Trunk type first. The fleet-map screen read next is the one
                                    ' this selection leads to.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                    ConvertULTrunk(.TrunkType) & vbCr)
                                    ' The fleet map is stepped from what the scanner shows to what
                                    ' FleetMap asks for. An empty FleetMap skips this and presses
                                    ' KEY11 three times instead.
                                    If .FleetMap <> String.Empty Then
                                        ' The reply to this LCD4 command is the fleet-map line
                                        ' shown right after the trunk type. Nothing else is sent
                                        ' before this read.
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD4" & vbCr)
                                        ' LCD4 is read right after the trunk type is chosen. If it
                                        ' names a preset, the number is taken from columns 14-15.
                                        ' USER CUSTOM counts as 17, on the same scale as the
                                        ' preset numbers, so one subtraction gives the number of
                                        ' presses.
                                        If InStr(L1, "PRESET") > 0 Then
                                            ' Mid is 1-based, so Mid(L1, 14, 2) takes the 14th and
                                            ' 15th characters. The pair is used only if it is
                                            ' numeric, and c = L1 relies on implicit conversion
                                            ' from String to Integer.
                                            L1 = Mid(L1, 14, 2)
                                            ' A PRESET number that is not numeric is not taken.
                                            If IsNumericStr(L1) Then c = L1
                                        ElseIf InStr(L1, "USER CUSTOM") > 0 Then
                                            ' With USER CUSTOM shown and FleetMap "PRESET 05", c -
                                            ' d gives 12, so KEY16 is pressed twelve times.
                                            c = 17
                                        End If
                                        If InStr(.FleetMap, "PRESET") > 0 Then
                                            ' FleetMap is expected to read "PRESET nn". "PRESET "
                                            ' is seven characters, so Mid(.FleetMap, 8, 2) takes
                                            ' nn: "PRESET 07" gives 7. CInt throws if those two
                                            ' characters are not a number.
                                            d = CInt(Mid(.FleetMap, 8, 2))
                                        ElseIf InStr(.FleetMap, "CUSTOM") > 0 Then
                                            ' CUSTOM counts as 17, the same value given to USER
                                            ' CUSTOM on the display.
                                            d = 17
                                        End If
                                        ' c becomes the number of steps from the map the scanner
                                        ' shows to the map FleetMap asks for. Scanner on PRESET 10
                                        ' and FleetMap PRESET 03 gives 7, so KEY16 is pressed
                                        ' seven times. Scanner on PRESET 03 and FleetMap CUSTOM
                                        ' gives 3 - 17 = -14, so KEY15 is pressed fourteen times.
                                        c = c - d
                                        ' G1 is emptied so the map presses start a fresh string.
                                        G1 = String.Empty
                                        ' c > 0 presses KEY16 and c < 0 presses KEY15, once per
                                        ' step. 0 presses nothing, and KEY04 alone confirms the
                                        ' current map.
                                        If c > 0 Then
                                            ' d serves as the counter here, so the wanted preset
                                            ' number is no longer held once this loop has run.
                                            For d = 1 To c
                                                G1 = G1 & "KEY16" & vbCr
                                            Next
                                        ElseIf c < 0 Then
                                            ' For d = c To -1 runs -c times. c = -3 runs d = -3,
                                            ' -2, -1, which is three presses.
                                            For d = c To -1
                                                G1 = G1 & "KEY15" & vbCr
                                            Next
                                        End If
                                        ' KEY04 confirms the map. LCD3 and LCD4 are read in the
                                        ' same call, so the loop below can see at once whether a
                                        ' block-size screen follows.
                                        L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        ' The first pass parses the reply to the map confirmation.
                                        ' Each later pass parses the reply to the previous block's
                                        ' confirmation.
                                        Do
                                            ' Walks the block-size screens of a custom map, one
                                            ' block per pass. The loop ends when the display no
                                            ' longer contains BLOCK, or when the block number or
                                            ' size code cannot be read as a number. Those Exit Do
                                            ' statements are the only way out.
                                            c = InStr(L1, "BLOCK")
                                            ' When no BLOCK label shows, no block presses are sent
                                            ' and the flags follow.
                                            If c = 0 Then
                                                Exit Do
                                            Else
                                                ' InStr gives the position of the B in BLOCK, so c +
                                                ' 6 is the character after "BLOCK ". "BLOCK 3" gives
                                                ' block 3.
                                                G2 = Mid(L1, c + 6, 1)
                                                ' A non-digit after "BLOCK " ends the loop at once,
                                                ' before any SIZE CODE is read.
                                                If IsNumericStr(G2) Then
                                                    ' Block numbers are single digits, so only one
                                                    ' character is read.
                                                    d = CInt(G2)
                                                Else
                                                    Exit Do
                                                End If
                                            End If

                                            ' "SIZE CODE " is ten characters including its space,
                                            ' so e + 10 points at the two-digit code after it.
                                            ' "SIZE CODE 05" gives 5.
                                            e = InStr(L1, "SIZE CODE")
                                            ' Mid returns fewer characters when the text ends
                                            ' early, so "SIZE CODE 5" at the very end of the reply
                                            ' gives the one-character string "5".
                                            G2 = Mid(L1, e + 10, 2)
                                            If IsNumericStr(G2) Then
                                                ' A size code that is not two digits ends the loop
                                                ' without changing this block.
                                                e = CInt(G2)
                                            Else
                                                Exit Do
                                            End If

                                            ' Display blocks run 0 to 7 while the fields run
                                            ' BlockSize1 to BlockSize8, so block d is compared
                                            ' with field d + 1. A non-numeric field makes e 0. No
                                            ' keys are then pressed and the scanner keeps the size
                                            ' it shows.
                                            Select Case d
                                                ' Display block 0 is compared with BlockSize1. Shown
                                                ' code 06 and BlockSize1 "4" give e = 2.
                                                Case 0
                                                    If IsNumericStr(.BlockSize1) Then
                                                        e = e - CInt(.BlockSize1)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 1
                                                    If IsNumericStr(.BlockSize2) Then
                                                        e = e - CInt(.BlockSize2)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 2
                                                    If IsNumericStr(.BlockSize3) Then
                                                        e = e - CInt(.BlockSize3)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 3
                                                    If IsNumericStr(.BlockSize4) Then
                                                        e = e - CInt(.BlockSize4)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 4
                                                    If IsNumericStr(.BlockSize5) Then
                                                        e = e - CInt(.BlockSize5)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 5
                                                    If IsNumericStr(.BlockSize6) Then
                                                        e = e - CInt(.BlockSize6)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 6
                                                    If IsNumericStr(.BlockSize7) Then
                                                        e = e - CInt(.BlockSize7)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 7
                                                    ' Block 7 is the highest block handled and uses
                                                    ' BlockSize8, the last field.
                                                    If IsNumericStr(.BlockSize8) Then
                                                        e = e - CInt(.BlockSize8)
                                                    Else
                                                        e = 0
                                                    End If
                                            End Select
                                            ' G1 is emptied for each block, so presses from one
                                            ' block never repeat on the next.
                                            G1 = String.Empty
                                            ' e is the shown size code minus the wanted size.
                                            ' Shown 05 and wanted 02 gives three KEY16 presses.
                                            ' Shown 02 and wanted 05 gives three KEY15 presses.
                                            If e > 0 Then
                                                ' e = 3 adds three KEY16 lines to G1.
                                                For d = 1 To e
                                                    G1 = G1 & "KEY16" & vbCr
                                                Next
                                            ElseIf e < 0 Then
                                                ' e = -2 runs d = -2 and -1, two KEY15 presses.
                                                For d = e To -1
                                                    G1 = G1 & "KEY15" & vbCr
                                                Next
                                            End If
                                            ' KEY04 confirms this block. The reply is what the
                                            ' next pass of the loop parses, so the read must stay
                                            ' in the same call as the key.
                                            L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        Loop While c <> 0
                                    Else
                                        ' No fleet map: three KEY11 presses stand in for the
                                        ' fleet-map steps.
                                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    End If
                                    ' In this case the flags use the same digits as the BC250D
                                    ' Motorola cases: 4 Delay, 7 ActivityID, 8 ICall, 9 Sbit, 0
                                    ' EndCode.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' EndCode on item 0 closes the flag list, and no plan is keyed
                                    ' in this Type 1 case.
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' Flags and the closing KEY11 go out together. The plan for
                                    ' this type is sent later in the second pass, not here.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' The P25 800 and 900 types are keyed like the BC250D 800 and 900
                                ' types, with the plan in the menu.
                                Case "MOTOROLA TYPE 2 / P25 800", "MOTOROLA TYPE 2 / P25 900"
                                    ' These types skip the fleet map and the polling loop. The
                                    ' trunk type is followed straight by the flags and the
                                    ' optional plan.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                                                    ConvertULTrunk(.TrunkType) & vbCr)
                                    ' Delay on item 4 is optional, as in every other case of this
                                    ' model.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' EndCode is written before the plan, which follows it with
                                    ' KEY04.
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .CCPlan <> String.Empty Then
                                        ' The plan is reached with KEY04 after EndCode, as in the
                                        ' BC250D 800 and 900 case.
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    ' KEY11 comes after the plan, so the plan presses are never
                                    ' cut off by it.
                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' The P25 VHF and UHF types fill base entries 1 to 3 through the
                                ' polling loop, with no upper frequency and no sign check on the
                                ' offset.
                                Case "MOTOROLA TYPE 2 / P25 VHF", "MOTOROLA TYPE 2 / P25 UHF"
                                    ' These P25 types use the long labels with FREQUENCY and
                                    ' CHANNEL on LCD3 and LCD4, the same as the BC250D VHF and UHF
                                    ' case.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)
                                    ' One KEY04 before polling, as in the other base-configuration
                                    ' loops.
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' Same 50-poll cap as the other base-configuration loops. The
                                    ' loop also ends on BASE CONFIG 1 or after offset channel 3.
                                    For d = 1 To 50
                                        Application.DoEvents()
                                        ' Both lines come back in one reply, and the order of the
                                        ' ElseIf tests decides which label wins when more than one
                                        ' shows.
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD3" & vbCr & "LCD4" & vbCr)
                                        If InStr(L1, "ERROR") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            ' On BASE CONFIG 1 nothing is keyed and the loop ends,
                                            ' so the TRUNK TYPE search below starts from that
                                            ' screen.
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQUENCY 1") > 0 Then
                                            ' BaseFreq1 is formatted by FormatBaseFreqA before
                                            ' InsertKey turns it into key text.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL1") > 0 OrElse InStr(L1, "OFFSET CHANNEL 1") > 0 Then
                                            ' The sign is dropped and the offset padded to three
                                            ' digits. There is no PLUS or MINUS check in this
                                            ' case.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            ' BASE CONFIG 2 gets only KEY04, with no value keyed.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL2") > 0 OrElse InStr(L1, "OFFSET CHANNEL 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL3") > 0 OrElse InStr(L1, "OFFSET CHANNEL 3") > 0 Then
                                            ' OffsetChan3 "-0" becomes "000", the same as an empty
                                            ' field.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr)
                                            ' Offset channel 3 is the last screen for these types.
                                            Exit For
                                        End If
                                    Next
                                    ' Up to four KEY11 presses, until LCD3 shows TRUNK TYPE.
                                    For f = 1 To 4
                                        ' Same TRUNK TYPE search as the other VHF and UHF cases,
                                        ' reading LCD3.
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr)
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next
                                    ' Same flag digits as the other standard BC296D cases.
                                    If .Delay <> String.Empty Then
                                        ' From here the flags match the other Motorola cases of
                                        ' this model, with no plan.
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    G1 = G1 & "KEY11" & vbCr
                                    ' The flags go out without any plan in this case.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' EDACS on this model: 9 is Emergency and 0 is AFS, as on BC250D.
                                Case "EDACS WIDE", "EDACS NARROW", "EDACS SCAT"
                                    ' EDACS here has no polling loop and no plan. The trunk type
                                    ' leads straight to the flags.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)

                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    ' Emergency on item 9 and AFS on item 0 are always sent, and
                                    ' Sbit and EndCode never are for EDACS.
                                    If .Emergency = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .AFS = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' LT sets only Delay and ActivityID.
                                Case "LT"
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)
                                    ' LT here writes only Delay and ActivityID, like LT on BC250D.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' This type starts with a fixed sequence instead of
                                ' ConvertULTrunk: KEY02 1, KEY02 0, KEY11, KEY15 and two KEY04
                                ' presses. The fleet-map screen is read after them.
                                Case "MOTOROLA TYPE 1 CUSTOM"
                                    ' Item 0 is pressed directly instead of a ConvertULTrunk
                                    ' digit. The presses after it lead to the fleet-map screen
                                    ' read next, so any change here changes what LCD4 shows to
                                    ' that read.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 0" & vbCr & "KEY11" & vbCr & "KEY15" & vbCr & "KEY04" & vbCr & "KEY04" & vbCr)
                                    ' An empty FleetMap skips the map and block steps and presses
                                    ' KEY11 three times. The base-configuration steps below still
                                    ' run.
                                    If .FleetMap <> String.Empty Then
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD4" & vbCr)
                                        If InStr(L1, "PRESET") > 0 Then
                                            ' The preset number is read from columns 14-15 of
                                            ' LCD4, as in the BC296D Type 1 case.
                                            L1 = Mid(L1, 14, 2)
                                            ' As in the Type 1 case, c is only assigned when the
                                            ' two characters are numeric.
                                            If IsNumericStr(L1) Then c = L1
                                        ElseIf InStr(L1, "USER CUSTOM") > 0 Then
                                            c = 17
                                        End If
                                        ' FleetMap "PRESET 7" with a single digit still works,
                                        ' since Mid returns just "7" and CInt gives 7.
                                        If InStr(.FleetMap, "PRESET") > 0 Then
                                            d = CInt(Mid(.FleetMap, 8, 2))
                                        ElseIf InStr(.FleetMap, "CUSTOM") > 0 Then
                                            d = 17
                                        End If
                                        ' Same step count as the Type 1 case. PRESET 02 shown and
                                        ' PRESET 05 wanted gives -3, so KEY07 is pressed three
                                        ' times.
                                        c = c - d
                                        ' G1 is emptied so the map presses form their own string.
                                        G1 = String.Empty
                                        If c > 0 Then
                                            For d = 1 To c
                                                ' In this case the map and block steps use KEY08 and
                                                ' KEY07, where the BC296D Type 1 case uses KEY16 and
                                                ' KEY15. The sign of c still picks the key.
                                                G1 = G1 & "KEY08" & vbCr
                                            Next
                                        ElseIf c < 0 Then
                                            For d = c To -1
                                                G1 = G1 & "KEY07" & vbCr
                                            Next
                                        End If
                                        ' KEY04 confirms the map, and the reply is the first one
                                        ' the block loop parses.
                                        L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        Do
                                            ' The block loop matches the Type 1 case except for
                                            ' the keys it presses.
                                            c = InStr(L1, "BLOCK")
                                            ' No BLOCK label means no block screens to answer, and
                                            ' control moves on to the base configuration.
                                            If c = 0 Then
                                                Exit Do
                                            Else
                                                G2 = Mid(L1, c + 6, 1)
                                                If IsNumericStr(G2) Then
                                                    d = CInt(G2)
                                                Else
                                                    Exit Do
                                                End If
                                            End If

                                            ' The size code is read from the same reply as the
                                            ' block number.
                                            e = InStr(L1, "SIZE CODE")
                                            G2 = Mid(L1, e + 10, 2)
                                            If IsNumericStr(G2) Then
                                                e = CInt(G2)
                                            Else
                                                Exit Do
                                            End If

                                            ' Same block-to-field mapping as before: block 3 is
                                            ' compared with BlockSize4.
                                            Select Case d
                                                Case 0
                                                    If IsNumericStr(.BlockSize1) Then
                                                        e = e - CInt(.BlockSize1)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 1
                                                    If IsNumericStr(.BlockSize2) Then
                                                        e = e - CInt(.BlockSize2)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 2
                                                    If IsNumericStr(.BlockSize3) Then
                                                        e = e - CInt(.BlockSize3)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 3
                                                    If IsNumericStr(.BlockSize4) Then
                                                        e = e - CInt(.BlockSize4)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 4
                                                    If IsNumericStr(.BlockSize5) Then
                                                        e = e - CInt(.BlockSize5)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 5
                                                    If IsNumericStr(.BlockSize6) Then
                                                        e = e - CInt(.BlockSize6)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 6
                                                    If IsNumericStr(.BlockSize7) Then
                                                        e = e - CInt(.BlockSize7)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 7
                                                    If IsNumericStr(.BlockSize8) Then
                                                        e = e - CInt(.BlockSize8)
                                                    Else
                                                        e = 0
                                                    End If
                                            End Select

                                            G1 = String.Empty
                                            ' e > 0 presses KEY08 and e < 0 presses KEY07, once
                                            ' per step of size code.
                                            If e > 0 Then
                                                ' e = 4 adds four KEY08 lines to G1.
                                                For d = 1 To e
                                                    G1 = G1 & "KEY08" & vbCr
                                                Next
                                            ElseIf e < 0 Then
                                                ' e = -1 gives a single KEY07.
                                                For d = e To -1
                                                    G1 = G1 & "KEY07" & vbCr
                                                Next
                                            End If
                                            ' KEY04 confirms this block, and the read-back feeds
                                            ' the next pass.
                                            L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        Loop While c <> 0
                                    Else
                                        ' An empty FleetMap still reaches the KEY02 2 and KEY04
                                        ' below after these three KEY11 presses.
                                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    End If

                                    ' After the fleet map, KEY02 2 and KEY04 lead into the
                                    ' base-configuration loop. Here it covers entries 1 to 6, each
                                    ' with an upper frequency.
                                    fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr)
                                    ' This KEY04 goes in its own call after KEY02 2, and the
                                    ' polling loop then reads whichever screen they lead to.
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' Same polling pattern with the same 50-poll cap. Six entries
                                    ' mean more screens must be answered within that cap than in
                                    ' the three-entry loops.
                                    For d = 1 To 50
                                        ' DoEvents runs once per poll, as in the shorter loops.
                                        Application.DoEvents()
                                        ' The labels searched here are the long LCD3 and LCD4
                                        ' forms, with UPPER FREQUENCYn added.
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD3" & vbCr & "LCD4" & vbCr)
                                        If InStr(L1, "ERROR") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQUENCY 1") > 0 Then
                                            ' Each entry's base and upper frequency go through
                                            ' FormatBaseFreqA. The spacing is keyed as stored.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY1") > 0 Then
                                            ' The UPPER FREQUENCYn label is matched without a
                                            ' space before the digit.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY1") > 0 Then
                                            ' SpaceFreq1 is keyed unformatted, unlike the two
                                            ' frequencies before it.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL1") > 0 OrElse InStr(L1, "OFFSET CHANNEL 1") > 0 Then
                                            ' The offset is keyed without its sign. LCD2 is read
                                            ' back in the same call to see which direction the
                                            ' scanner shows.
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            ' One KEY15 press is sent only when the shown
                                            ' direction disagrees with OffsetChan1. PLUS on screen
                                            ' with a "-" in the field, or MINUS on screen without
                                            ' one, triggers it. Contains is case-sensitive, so
                                            ' only capital PLUS or MINUS is recognised.
                                            If G2.Contains("PLUS") AndAlso .OffsetChan1.Contains("-") Then
                                                ' OffsetChan1 "-25" is keyed as "025". If LCD2 then
                                                ' shows PLUS, one KEY15 goes out. OffsetChan1 "25"
                                                ' with MINUS shown also sends one KEY15.
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan1.Contains("-") Then
                                                ' When LCD2 shows neither PLUS nor MINUS, no KEY15
                                                ' is sent and only the KEY04 below follows.
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            ' KEY04 confirms the direction whether or not it was
                                            ' changed. The next poll then sees the following
                                            ' screen.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            ' BASE CONFIG 2 to 6 are only passed with KEY04.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 2") > 0 Then
                                            ' Entries 2 to 6 follow entry 1's pattern: base,
                                            ' upper, spacing, then the offset with its direction
                                            ' check.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL2") > 0 OrElse InStr(L1, "OFFSET CHANNEL 2") > 0 Then
                                            ' LCD2 is read in the same call as the offset keys, so
                                            ' G2 reflects the screen after that KEY04.
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan2.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan2.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL3") > 0 OrElse InStr(L1, "OFFSET CHANNEL 3") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan3.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan3.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 4") > 0 Then
                                            ' BASE CONFIG 4 is only passed with KEY04, like the
                                            ' other BASE CONFIG screens after the first.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq4)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq4)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq4) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL4") > 0 OrElse InStr(L1, "OFFSET CHANNEL 4") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan4.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan4.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan4.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq5)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq5)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq5) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL5") > 0 OrElse InStr(L1, "OFFSET CHANNEL 5") > 0 Then
                                            ' Entry 5 uses the same sign check against
                                            ' OffsetChan5.
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan5.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan5.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan5.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq6)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq6)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq6) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL6") > 0 OrElse InStr(L1, "OFFSET CHANNEL 6") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan6.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan6.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan6.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            ' The final KEY04 for entry 6 is sent before the loop
                                            ' ends.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                            ' Offset channel 6 is the last entry screen in the
                                            ' custom types, so the loop ends once it has been
                                            ' written and confirmed.
                                            Exit For
                                        End If
                                    Next
                                    ' Back to TRUNK TYPE with up to four KEY11 presses before the
                                    ' flags.
                                    For f = 1 To 4
                                        ' The TRUNK TYPE search reads LCD3, as on the other LCD4
                                        ' models.
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr)
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next
                                    ' Delay stays on item 4 even in this shifted layout.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    ' In this case every setting sits one place later than in the
                                    ' other BC296D cases: ActivityID on 8, ICall on 9 and Sbit on
                                    ' 0. EndCode and then the plan are reached with KEY04 instead
                                    ' of a digit.
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        ' ICall's ConvertULTrunk digit follows item 9 in this
                                        ' case.
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        ' EndCode is reached with KEY04 and then set with KEY02 1
                                        ' or 2. The plan, if any, comes after it with another
                                        ' KEY04, so these two must stay in this order.
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .CCPlan <> String.Empty Then
                                        ' ConvertULTrunkCCPlan gets "MOTOROLA TYPE 1 CUSTOM" as
                                        ' the trunk type here.
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' All flags, EndCode, the optional plan and KEY11 go out in a
                                    ' single call.
                                    fMain.TxrxSerialPortDLULModes(G1)

                                ' Same base-configuration loop and flags as Type 1 Custom, entered
                                ' straight after the trunk type with no fleet-map step.
                                Case "MOTOROLA TYPE 2 CUSTOM"
                                    ' Unlike Type 1 Custom, the trunk type here comes from
                                    ' ConvertULTrunk.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                                                  ConvertULTrunk(.TrunkType) & vbCr)
                                    ' One KEY04 before polling. There is no KEY02 2 here, unlike
                                    ' Type 1 Custom.
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' This is the same six-entry loop as Type 1 Custom, with the
                                    ' same 50-poll cap.
                                    For d = 1 To 50
                                        Application.DoEvents()
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD3" & vbCr & "LCD4" & vbCr)
                                        If InStr(L1, "ERROR") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQUENCY 1") > 0 Then
                                            ' BaseFreq1 is formatted before keying, as in every
                                            ' base-frequency screen.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY1") > 0 Then
                                            ' UpperFreq1 also goes through FormatBaseFreqA.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL1") > 0 OrElse InStr(L1, "OFFSET CHANNEL 1") > 0 Then
                                            ' Sign handling as in Type 1 Custom. KEY15 is pressed
                                            ' once only when LCD2 disagrees with the "-" in the
                                            ' field.
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan1.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan1.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL2") > 0 OrElse InStr(L1, "OFFSET CHANNEL 2") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan2.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan2.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL3") > 0 OrElse InStr(L1, "OFFSET CHANNEL 3") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan3.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan3.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq4)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq4)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq4) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL4") > 0 OrElse InStr(L1, "OFFSET CHANNEL 4") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan4.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan4.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan4.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq5)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq5)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq5) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL5") > 0 OrElse InStr(L1, "OFFSET CHANNEL 5") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan5.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan5.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan5.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq6)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq6)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq6) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL6") > 0 OrElse InStr(L1, "OFFSET CHANNEL 6") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan6.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan6.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan6.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                            ' Exit For right after entry 6 stops the polling at
                                            ' once.
                                            Exit For
                                        End If
                                    Next

                                    For f = 1 To 4
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr)
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next

                                    ' Same shifted flag digits as Type 1 Custom: 8, 9, 0, then
                                    ' KEY04 for EndCode and for the plan.
                                    If .Delay <> String.Empty Then
                                        ' The shifted layout starts with Delay on item 4, like
                                        ' every other case.
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' EndCode comes after Sbit via KEY04, and the plan after it
                                    ' via another KEY04.
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .CCPlan <> String.Empty Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' Unknown types press KEY11 twice and leave the bank untouched.
                                Case Else
                                    ' Case Else also catches the plain "MOTOROLA TYPE 2 800" and
                                    ' "MOTOROLA TYPE 2 VHF" names, since this model has cases only
                                    ' for the P25 forms.
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                            End Select
                        End If
                    End With
                Next
                ' Leaves the menus before the second pass.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                ' For BC296D the second pass sends only the plan command, since fleet maps were
                ' keyed in the menu. It covers only "MOTOROLA TYPE 1" banks, not the custom type.
                For x = starting To ending
                    ' Bank 2 with "PLAN 3" sends "TCN B P3".
                    With TBS(x - 1)
                        ' Case-insensitive under Option Compare Text.
                        If .TrunkType = "MOTOROLA TYPE 1" Then
                            If .CCPlan <> String.Empty Then
                                Select Case .CCPlan
                                    Case "PLAN 1"
                                        fMain.TxrxSerialPortDLULModes("TCN " & Chr(x + 64) & " P1" & vbCr)
                                    Case "PLAN 2"
                                        fMain.TxrxSerialPortDLULModes("TCN " & Chr(x + 64) & " P2" & vbCr)
                                    Case "PLAN 3"
                                        fMain.TxrxSerialPortDLULModes("TCN " & Chr(x + 64) & " P3" & vbCr)
                                    Case "PLAN 4"
                                        fMain.TxrxSerialPortDLULModes("TCN " & Chr(x + 64) & " P4" & vbCr)
                                    Case Else
                                        ' Any other non-empty plan name, such as "PLAN 5", sends
                                        ' TCF with the bank letter and no P number.
                                        fMain.TxrxSerialPortDLULModes("TCF " & Chr(x + 64) & vbCr)
                                End Select
                            End If
                        End If
                    End With
                Next
            ' BC780XLT reads LCD LINE1 and LCD LINE2 and uses shorter screen labels. It sends no
            ' KEY04 after the bank digit and has no OFF case. It has no second pass, and its plan
            ' is keyed in the menu.
            Case RadioType.BC780XLT
                ' Opening presses for this model. The loop expects SELECT BANK at characters 10 to
                ' 20 of LCD LINE2 afterwards.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 3" & vbCr)
                ' If the check fails on the first bank, no bank is changed. This model sends no
                ' exit presses and has no second pass, so only RS_SendOutOfMenu follows.
                For x = starting To ending
                    ' Value stays within Maximum, as in the other models.
                    If ProgressBar1.Maximum >= (x - starting + 1) Then ProgressBar1.Value = x - starting + 1
                    Application.DoEvents()
                    With TBS(x - 1)
                        ' The check here is positional. Characters 10 to 20 of LCD LINE2 must
                        ' equal SELECT BANK exactly, apart from case, so extra text shifted by one
                        ' column fails it.
                        If Mid(fMain.TxrxSerialPortDLULModes("LCD LINE2" & vbCr), 10, 11) <> _
                                              "SELECT BANK" Then
                            ' Exit For ends this model's work, and nothing else is sent before
                            ' RS_SendOutOfMenu.
                            Exit For
                        Else
                            ' Bank 10 goes out as 0. No KEY04 follows the digit on this model.
                            fMain.TxrxSerialPortDLULModes("KEY02 " & _
                                                          x.ToString.Replace("10", "0") & vbCr)
                            ' G1 starts empty for each bank.
                            G1 = String.Empty
                            Select Case .TrunkType
                                ' Trunk type first, then the fleet map if FleetMap is set.
                                Case "MOTOROLA TYPE 1"
                                    ' Type 1 picks its trunk type the same way as on the LCD4
                                    ' models.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                    ConvertULTrunk(.TrunkType) & vbCr)
                                    If .FleetMap <> String.Empty Then
                                        ' The fleet-map screen is read from LCD LINE2.
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD LINE2" & vbCr)
                                        If InStr(L1, "PRESET") > 0 Then
                                            ' The preset number is read from columns 17-18 of LCD
                                            ' LINE2 here, not 14-15 as on the LCD4 models.
                                            L1 = Mid(L1, 17, 2)
                                            If IsNumericStr(L1) Then c = L1
                                        ElseIf InStr(L1, "USER CUSTOM") > 0 Then
                                            c = 17
                                        End If
                                        ' The PRESET number is read from FleetMap the same way as
                                        ' on the other models.
                                        If InStr(.FleetMap, "PRESET") > 0 Then
                                            ' FleetMap "PRESET 12" gives d = 12. With PRESET 15
                                            ' shown, c becomes 3 and KEY08 is pressed three times.
                                            d = CInt(Mid(.FleetMap, 8, 2))
                                        ElseIf InStr(.FleetMap, "CUSTOM") > 0 Then
                                            d = 17
                                        End If
                                        ' The difference is pressed as KEY08 when positive and
                                        ' KEY07 when negative on this model.
                                        c = c - d
                                        G1 = String.Empty
                                        If c > 0 Then
                                            For d = 1 To c
                                                G1 = G1 & "KEY08" & vbCr
                                            Next
                                        ElseIf c < 0 Then
                                            For d = c To -1
                                                G1 = G1 & "KEY07" & vbCr
                                            Next
                                        End If
                                        ' KEY04 confirms the map, and LCD LINE1 and LCD LINE2 are
                                        ' read back together for the block loop.
                                        L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD LINE1" & vbCr & "LCD LINE2" & vbCr)
                                        ' Each pass reads LCD LINE1 and LCD LINE2 together, so
                                        ' BLOCK and SIZE CODE may come from either line.
                                        Do
                                            ' Same block parsing as the other models: the digit
                                            ' after "BLOCK " and the two digits after "SIZE CODE
                                            ' ".
                                            c = InStr(L1, "BLOCK")
                                            If c = 0 Then
                                                Exit Do
                                            Else
                                                G2 = Mid(L1, c + 6, 1)
                                                If IsNumericStr(G2) Then
                                                    d = CInt(G2)
                                                Else
                                                    Exit Do
                                                End If
                                            End If

                                            ' The two-digit code is cut ten characters after the
                                            ' start of SIZE CODE, as on the LCD4 models.
                                            e = InStr(L1, "SIZE CODE")
                                            G2 = Mid(L1, e + 10, 2)
                                            If IsNumericStr(G2) Then
                                                e = CInt(G2)
                                            Else
                                                Exit Do
                                            End If

                                            ' Display block d maps to BlockSize(d + 1). A
                                            ' non-numeric field leaves that block's size as shown.
                                            Select Case d
                                                Case 0
                                                    If IsNumericStr(.BlockSize1) Then
                                                        e = e - CInt(.BlockSize1)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 1
                                                    If IsNumericStr(.BlockSize2) Then
                                                        e = e - CInt(.BlockSize2)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 2
                                                    If IsNumericStr(.BlockSize3) Then
                                                        e = e - CInt(.BlockSize3)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 3
                                                    If IsNumericStr(.BlockSize4) Then
                                                        e = e - CInt(.BlockSize4)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 4
                                                    If IsNumericStr(.BlockSize5) Then
                                                        e = e - CInt(.BlockSize5)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 5
                                                    If IsNumericStr(.BlockSize6) Then
                                                        e = e - CInt(.BlockSize6)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 6
                                                    If IsNumericStr(.BlockSize7) Then
                                                        e = e - CInt(.BlockSize7)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 7
                                                    If IsNumericStr(.BlockSize8) Then
                                                        e = e - CInt(.BlockSize8)
                                                    Else
                                                        e = 0
                                                    End If
                                            End Select
                                            G1 = String.Empty
                                            ' One KEY08 or KEY07 per step of difference between
                                            ' the shown and the wanted size code.
                                            If e > 0 Then
                                                ' e = 2 gives two KEY08 presses.
                                                For d = 1 To e
                                                    G1 = G1 & "KEY08" & vbCr
                                                Next
                                            ElseIf e < 0 Then
                                                For d = e To -1
                                                    G1 = G1 & "KEY07" & vbCr
                                                Next
                                            End If
                                            ' The reply is the screen the next pass of the block
                                            ' loop parses.
                                            L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD LINE1" & vbCr & "LCD LINE2" & vbCr)
                                        Loop While c <> 0
                                    Else
                                        ' No fleet map: two KEY11 presses here, one fewer than on
                                        ' the LCD3 and LCD4 models.
                                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                                    End If

                                    ' Menu digits on this model: 2 Delay, 3 Record, 7 ICall, 8
                                    ' Sbit, 9 EndCode, 0 plan. Record replaces ActivityID.
                                    If .Delay <> String.Empty Then
                                        ' Delay uses item 2 on this model. A non-empty Delay adds
                                        ' KEY02 2 and then the converted delay digit.
                                        G1 = G1 & "KEY02 2" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    ' Record is always sent, 1 for True and 2 for False.
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        ' ICall is item 7 here, where the LCD4 models use 8 or 9.
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        ' EndCode is item 9 on this model, with 1 for True and 2
                                        ' for False.
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .CCPlan <> String.Empty Then
                                        ' The plan is reached with digit 0 on this model, not with
                                        ' KEY04.
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' One call sends the flags, the optional plan and KEY11.
                                    fMain.TxrxSerialPortDLULModes(G1)

                                ' 800 and 900: flags and plan only, with the same digits as the
                                ' Type 1 case.
                                Case "MOTOROLA TYPE 2 800", "MOTOROLA TYPE 2 900"
                                    ' These types skip both the fleet map and the polling loop on
                                    ' this model.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                                                    ConvertULTrunk(.TrunkType) & vbCr)
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 2" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .CCPlan <> String.Empty Then
                                        ' The plan is keyed on item 0, with its digit from
                                        ' ConvertULTrunkCCPlan.
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' VHF and UHF: base entries 1 to 3 through the polling loop, then
                                ' the flags.
                                Case "MOTOROLA TYPE 2 VHF", "MOTOROLA TYPE 2 UHF"
                                    ' VHF and UHF choose the trunk type first, and a separate
                                    ' KEY04 leads into the base screens.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)
                                    ' One KEY04 before polling.
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' Up to 50 polls of LCD LINE1 and LCD LINE2. The loop ends on
                                    ' BASE CONFIG 1 or after offset channel 3.
                                    For d = 1 To 50
                                        Application.DoEvents()
                                        ' Both display lines come back in one reply, searched with
                                        ' InStr.
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD LINE1" & vbCr & "LCD LINE2" & vbCr)
                                        If InStr(L1, "ERROR") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQ. 1") > 0 Then
                                            ' Labels on this model are shorter: BASE FREQ. n,
                                            ' SPACE FREQ. n and OFFSET CH. n, with a space before
                                            ' the digit.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQ. 1") > 0 Then
                                            ' SpaceFreq1 is keyed as stored.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CH. 1") > 0 Then
                                            ' The sign is dropped and the offset padded to three
                                            ' digits: "-7" becomes "007".
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            ' BASE CONFIG 2 gets only KEY04 on this model too.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQ. 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQ. 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CH. 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQ. 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQ. 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CH. 3") > 0 Then
                                            ' OffsetChan3 "-120" becomes "120".
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                            ' Offset channel 3 is the last screen for these types.
                                            Exit For
                                        End If
                                    Next

                                    ' TRUNK TYPE is looked for on LCD LINE1 on this model.
                                    For f = 1 To 4
                                        ' On this model the TRUNK TYPE search reads LCD LINE1
                                        ' instead of LCD3.
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD LINE1" & vbCr)
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next

                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 2" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' No plan is keyed for VHF and UHF on this model.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' Only wide and narrow EDACS are handled here. EDACS SCAT falls to
                                ' Case Else.
                                Case "EDACS WIDE", "EDACS NARROW"
                                    ' EDACS here skips the fleet map and the polling loop.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)

                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 2" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 7" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    ' AFS is on digit 8 on this model, and there is no Emergency
                                    ' setting.
                                    If .AFS = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' Delay, Record, ICall and AFS go out with KEY11 in one call.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' LT sets only Delay and Record.
                                Case "LT"
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
      ConvertULTrunk(.TrunkType) & vbCr)

                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 2" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    ' Record is written on item 3 with 1 or 2.
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 3" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' A single KEY11 for an unknown type, where the other models press
                                ' it twice.
                                Case Else
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr)
                            End Select
                        End If
                    End With
                Next
            ' BC785D uses the BC250D screens and opening presses. It keys the fleet map in the
            ' menu with KEY08 and KEY07, adds Record on digit 5, and keys the plan in the menu. It
            ' has no second pass.
            Case RadioType.BC785D
                ' These three opening presses, the same as on BC250D, must leave SELECT BANK on
                ' LCD4 for the first bank check.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 2" & vbCr & "KEY02 2" & vbCr)
                For x = starting To ending
                    If ProgressBar1.Maximum >= (x - starting + 1) Then ProgressBar1.Value = x - starting + 1
                    Application.DoEvents()
                    With TBS(x - 1)
                        ' A missing SELECT BANK on LCD4 ends the upload for the remaining banks of
                        ' this model.
                        If InStr(fMain.TxrxSerialPortDLULModes("LCD4" & vbCr), "SELECT BANK") = 0 Then
                            ' After Exit For only RS_SendOutOfMenu follows, since this model sends
                            ' no KEY11 presses after its loop.
                            Exit For
                        Else
                            fMain.TxrxSerialPortDLULModes("KEY02 " & _
                                                          x.ToString.Replace("10", "0") & vbCr & "KEY04" & vbCr)
                            G1 = String.Empty
                            Select Case .TrunkType
                                Case "OFF"
                                    fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr)
                                ' Type 1 on this model keys the fleet map in the menu, and its
                                ' plan is set in the menu as well.
                                Case "MOTOROLA TYPE 1"
                                    ' Type 1 starts with KEY02 1 and the ConvertULTrunk digit,
                                    ' then reads the fleet-map line.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & ConvertULTrunk(.TrunkType) & vbCr)
                                    ' An empty FleetMap presses KEY11 three times instead of the
                                    ' fleet-map steps.
                                    If .FleetMap <> String.Empty Then
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD4" & vbCr)
                                        If InStr(L1, "PRESET") > 0 Then
                                            ' The preset number is read from columns 14-15 of
                                            ' LCD4.
                                            L1 = Mid(L1, 14, 2)
                                            If IsNumericStr(L1) Then c = L1
                                        ElseIf InStr(L1, "USER CUSTOM") > 0 Then
                                            c = 17
                                        End If
                                        If InStr(.FleetMap, "PRESET") > 0 Then
                                            d = CInt(Mid(.FleetMap, 8, 2))
                                        ElseIf InStr(.FleetMap, "CUSTOM") > 0 Then
                                            d = 17
                                        End If
                                        ' Steps between the shown and the wanted map. USER CUSTOM
                                        ' and CUSTOM both count as 17.
                                        c = c - d
                                        G1 = String.Empty
                                        ' Positive differences press KEY08 and negative ones
                                        ' KEY07.
                                        If c > 0 Then
                                            ' With PRESET 09 shown and PRESET 04 wanted, c is 5
                                            ' and KEY08 is pressed five times.
                                            For d = 1 To c
                                                G1 = G1 & "KEY08" & vbCr
                                            Next
                                        ElseIf c < 0 Then
                                            For d = c To -1
                                                G1 = G1 & "KEY07" & vbCr
                                            Next
                                        End If
                                        ' KEY04 confirms, and LCD3 and LCD4 feed the block loop.
                                        L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        ' The first pass parses the reply to the map confirmation.
                                        Do
                                            c = InStr(L1, "BLOCK")
                                            If c = 0 Then
                                                Exit Do
                                            Else
                                                G2 = Mid(L1, c + 6, 1)
                                                If IsNumericStr(G2) Then
                                                    d = CInt(G2)
                                                Else
                                                    Exit Do
                                                End If
                                            End If

                                            e = InStr(L1, "SIZE CODE")
                                            G2 = Mid(L1, e + 10, 2)
                                            If IsNumericStr(G2) Then
                                                e = CInt(G2)
                                            Else
                                                Exit Do
                                            End If

                                            ' Display block 0 to 7 maps to BlockSize1 to
                                            ' BlockSize8.
                                            Select Case d
                                                Case 0
                                                    If IsNumericStr(.BlockSize1) Then
                                                        e = e - CInt(.BlockSize1)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 1
                                                    If IsNumericStr(.BlockSize2) Then
                                                        e = e - CInt(.BlockSize2)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 2
                                                    If IsNumericStr(.BlockSize3) Then
                                                        e = e - CInt(.BlockSize3)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 3
                                                    If IsNumericStr(.BlockSize4) Then
                                                        e = e - CInt(.BlockSize4)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 4
                                                    If IsNumericStr(.BlockSize5) Then
                                                        e = e - CInt(.BlockSize5)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 5
                                                    If IsNumericStr(.BlockSize6) Then
                                                        e = e - CInt(.BlockSize6)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 6
                                                    If IsNumericStr(.BlockSize7) Then
                                                        e = e - CInt(.BlockSize7)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 7
                                                    If IsNumericStr(.BlockSize8) Then
                                                        e = e - CInt(.BlockSize8)
                                                    Else
                                                        e = 0
                                                    End If
                                            End Select

                                            G1 = String.Empty
                                            ' One press per step of size code, KEY08 when the
                                            ' shown code is higher than the wanted one.
                                            If e > 0 Then
                                                For d = 1 To e
                                                    G1 = G1 & "KEY08" & vbCr
                                                Next
                                            ElseIf e < 0 Then
                                                For d = e To -1
                                                    G1 = G1 & "KEY07" & vbCr
                                                Next
                                            End If
                                            ' The reply to this call is the screen the next pass
                                            ' parses.
                                            L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        Loop While c <> 0
                                    Else
                                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    End If
                                    ' Menu digits on this model: 4 Delay, 5 Record, 8 ActivityID,
                                    ' 9 ICall, 0 Sbit. EndCode and then the plan are reached with
                                    ' KEY04.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        ' Record True adds KEY02 5 and KEY02 1. Unlike BC780XLT,
                                        ' this model keeps ActivityID as well, on item 8.
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' EndCode is reached with KEY04 and must come after Sbit.
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' The plan comes after EndCode with another KEY04.
                                    If .CCPlan <> String.Empty Then
                                        ' The plan digit comes from ConvertULTrunkCCPlan with the
                                        ' bank's trunk type.
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If
                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' 800 and 900: same flags and plan as the Type 1 case, with no
                                ' fleet map.
                                Case "MOTOROLA TYPE 2 800", "MOTOROLA TYPE 2 900"
                                    ' These types go straight from the trunk type to the flags and
                                    ' plan.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                                                    ConvertULTrunk(.TrunkType) & vbCr)
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    If .CCPlan <> String.Empty Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' Flags and plan go out with KEY11 in one call.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' VHF and UHF: base entries 1 to 3, with the same labels as
                                ' BC250D.
                                Case "MOTOROLA TYPE 2 VHF", "MOTOROLA TYPE 2 UHF"
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)
                                    ' KEY04 comes before polling, as in the BC250D VHF and UHF
                                    ' case.
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' Same 50-poll loop as BC250D. It ends on BASE CONFIG 1 or
                                    ' after offset channel 3.
                                    For d = 1 To 50
                                        Application.DoEvents()
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD3" & vbCr & "LCD4" & vbCr)
                                        If InStr(L1, "ERROR") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            ' BASE CONFIG 1 ends the loop without keying any
                                            ' entry.
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQUENCY 1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL1") > 0 OrElse InStr(L1, "OFFSET CHANNEL 1") > 0 Then
                                            ' Offset without sign, padded to three digits. No PLUS
                                            ' or MINUS check on this model.
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL2") > 0 OrElse InStr(L1, "OFFSET CHANNEL 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) _
                                            & "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL3") > 0 OrElse InStr(L1, "OFFSET CHANNEL 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) _
                                            & "KEY04" & vbCr)
                                            ' Last screen for these types.
                                            Exit For
                                        End If
                                    Next

                                    ' Up to four KEY11 presses until LCD3 shows TRUNK TYPE.
                                    For f = 1 To 4
                                        ' KEY11 and the LCD3 read share one call, and at most four
                                        ' are tried.
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr)
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next

                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' No plan is keyed for VHF and UHF on this model.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' EDACS on this model: Emergency on digit 0, and AFS reached with
                                ' KEY04.
                                Case "EDACS WIDE", "EDACS NARROW", "EDACS SCAT"
                                    ' EDACS here has no polling loop, and all three EDACS names
                                    ' share this case.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Emergency = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' AFS comes last, reached with KEY04 after Emergency.
                                    If .AFS = True Then
                                        ' AFS True adds KEY04 then KEY02 1, after Emergency on
                                        ' item 0.
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' LT sets Delay, Record and ActivityID.
                                Case "LT"
                                    ' LT writes the trunk type, then Delay, Record and ActivityID.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
ConvertULTrunk(.TrunkType) & vbCr)
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' Unknown types press KEY11 twice and leave the bank untouched.
                                Case Else
                                    ' The P25 and custom type names also land here, since this
                                    ' model has no case for them.
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                            End Select
                        End If
                    End With
                Next
            ' BC796D combines the BC785D menu digits with the P25 and custom types of BC296D.
            ' Every case keys the plan in the menu, and there is no second pass.
            Case RadioType.BC796D
                ' These are the same three opening presses as on BC250D, and the first LCD4 check
                ' below relies on them.
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 2" & vbCr & "KEY02 2" & vbCr)
                For x = starting To ending
                    If ProgressBar1.Maximum >= (x - starting + 1) Then ProgressBar1.Value = x - starting + 1
                    Application.DoEvents()
                    With TBS(x - 1)
                        ' A missing SELECT BANK on LCD4 ends the upload for the remaining banks.
                        If InStr(fMain.TxrxSerialPortDLULModes("LCD4" & vbCr), "SELECT BANK") = 0 Then
                            ' After Exit For only RS_SendOutOfMenu follows, since this model has
                            ' no exit presses and no second pass.
                            Exit For
                        Else
                            fMain.TxrxSerialPortDLULModes("KEY02 " & _
                                                          x.ToString.Replace("10", "0") & vbCr & "KEY04" & vbCr)
                            G1 = String.Empty
                            Select Case .TrunkType
                                Case "OFF"
                                    ' OFF presses KEY02 2 alone.
                                    fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr)
                                ' Type 1: trunk type, then the fleet map stepped with KEY08 and
                                ' KEY07, then the flags.
                                Case "MOTOROLA TYPE 1"
                                    ' Type 1 selects its trunk type, then steps the fleet map
                                    ' shown on LCD4.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                    ConvertULTrunk(.TrunkType) & vbCr)
                                    ' An empty FleetMap presses KEY11 three times instead of the
                                    ' fleet-map steps.
                                    If .FleetMap <> String.Empty Then
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD4" & vbCr)
                                        If InStr(L1, "PRESET") > 0 Then
                                            L1 = Mid(L1, 14, 2)
                                            If IsNumericStr(L1) Then c = L1
                                        ElseIf InStr(L1, "USER CUSTOM") > 0 Then
                                            c = 17
                                        End If
                                        If InStr(.FleetMap, "PRESET") > 0 Then
                                            ' FleetMap "PRESET 11" gives d = 11.
                                            d = CInt(Mid(.FleetMap, 8, 2))
                                        ElseIf InStr(.FleetMap, "CUSTOM") > 0 Then
                                            d = 17
                                        End If
                                        ' Steps from the shown map to the wanted one, with USER
                                        ' CUSTOM and CUSTOM counted as 17.
                                        c = c - d
                                        G1 = String.Empty
                                        If c > 0 Then
                                            For d = 1 To c
                                                ' Positive c presses KEY08 once per step.
                                                G1 = G1 & "KEY08" & vbCr
                                            Next
                                        ElseIf c < 0 Then
                                            For d = c To -1
                                                G1 = G1 & "KEY07" & vbCr
                                            Next
                                        End If
                                        ' KEY04 confirms the map, and the read-back starts the
                                        ' block loop.
                                        L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        Do
                                            ' The position of BLOCK is kept in c, and the loop
                                            ' relies on it being non-zero.
                                            c = InStr(L1, "BLOCK")
                                            If c = 0 Then
                                                Exit Do
                                            Else
                                                G2 = Mid(L1, c + 6, 1)
                                                If IsNumericStr(G2) Then
                                                    d = CInt(G2)
                                                Else
                                                    Exit Do
                                                End If
                                            End If

                                            e = InStr(L1, "SIZE CODE")
                                            G2 = Mid(L1, e + 10, 2)
                                            If IsNumericStr(G2) Then
                                                ' The two characters after SIZE CODE become the
                                                ' shown size code.
                                                e = CInt(G2)
                                            Else
                                                Exit Do
                                            End If

                                            ' Display block 0 to 7 maps to BlockSize1 to
                                            ' BlockSize8. A non-numeric field keeps the shown
                                            ' size.
                                            Select Case d
                                                Case 0
                                                    If IsNumericStr(.BlockSize1) Then
                                                        e = e - CInt(.BlockSize1)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 1
                                                    If IsNumericStr(.BlockSize2) Then
                                                        e = e - CInt(.BlockSize2)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 2
                                                    If IsNumericStr(.BlockSize3) Then
                                                        e = e - CInt(.BlockSize3)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 3
                                                    If IsNumericStr(.BlockSize4) Then
                                                        e = e - CInt(.BlockSize4)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 4
                                                    If IsNumericStr(.BlockSize5) Then
                                                        e = e - CInt(.BlockSize5)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 5
                                                    If IsNumericStr(.BlockSize6) Then
                                                        e = e - CInt(.BlockSize6)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 6
                                                    If IsNumericStr(.BlockSize7) Then
                                                        e = e - CInt(.BlockSize7)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 7
                                                    If IsNumericStr(.BlockSize8) Then
                                                        e = e - CInt(.BlockSize8)
                                                    Else
                                                        e = 0
                                                    End If
                                            End Select

                                            ' One KEY08 or KEY07 per step of size code.
                                            G1 = String.Empty
                                            If e > 0 Then
                                                For d = 1 To e
                                                    G1 = G1 & "KEY08" & vbCr
                                                Next
                                            ElseIf e < 0 Then
                                                For d = e To -1
                                                    G1 = G1 & "KEY07" & vbCr
                                                Next
                                            End If
                                            ' KEY04 confirms this block, and the reply feeds the
                                            ' next pass.
                                            L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        Loop While c <> 0
                                    Else
                                        ' No fleet map: three KEY11 presses.
                                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    End If
                                    ' Same digits as BC785D: 4 Delay, 5 Record, 8 ActivityID, 9
                                    ' ICall, 0 Sbit, then KEY04 for EndCode and for the plan.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    ' The plan is keyed in the menu here, since this model has no
                                    ' second pass.
                                    If .CCPlan <> String.Empty Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If
                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' P25 800 and 900: flags and plan only.
                                Case "MOTOROLA TYPE 2 / P25 800", "MOTOROLA TYPE 2 / P25 900"
                                    ' The P25 800 and 900 types take the flags and plan straight
                                    ' after the trunk type.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                                                    ConvertULTrunk(.TrunkType) & vbCr)
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .CCPlan <> String.Empty Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' P25 VHF and UHF: base entries 1 to 3 through the polling loop,
                                ' with no upper frequency or sign check.
                                Case "MOTOROLA TYPE 2 / P25 VHF", "MOTOROLA TYPE 2 / P25 UHF"
                                    ' The P25 VHF and UHF types select the trunk type, then a
                                    ' separate KEY04 leads to polling.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' Up to 50 polls. The loop ends on BASE CONFIG 1 or after
                                    ' offset channel 3.
                                    For d = 1 To 50
                                        Application.DoEvents()
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD3" & vbCr & "LCD4" & vbCr)
                                        If InStr(L1, "ERROR") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            ' BASE CONFIG 1 ends the loop with nothing keyed.
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQUENCY 1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL1") > 0 OrElse InStr(L1, "OFFSET CHANNEL 1") > 0 Then
                                            ' The sign is dropped and the offset padded: "-9"
                                            ' becomes "009".
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL2") > 0 OrElse InStr(L1, "OFFSET CHANNEL 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL3") > 0 OrElse InStr(L1, "OFFSET CHANNEL 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr)
                                            Exit For
                                        End If
                                    Next

                                    ' Back to TRUNK TYPE with up to four KEY11 presses.
                                    For f = 1 To 4
                                        ' The TRUNK TYPE search reads LCD3, with up to four KEY11
                                        ' presses.
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr)
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next

                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' Flags go out without a plan for these types.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' EDACS: Emergency on digit 0, and AFS reached with KEY04.
                                Case "EDACS WIDE", "EDACS NARROW", "EDACS SCAT"
                                    ' EDACS types skip polling and go straight to the flags.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)

                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Emergency = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .AFS = True Then
                                        ' AFS True adds KEY04 then KEY02 1, following Emergency on
                                        ' item 0.
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' LT sets Delay, Record and ActivityID.
                                Case "LT"
                                    ' LT selects the trunk type and then sets Delay, Record and
                                    ' ActivityID.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                   ConvertULTrunk(.TrunkType) & vbCr)
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' Same fixed start as the BC296D Type 1 Custom case, instead of
                                ' ConvertULTrunk: KEY02 1, KEY02 0, KEY11, KEY15, KEY04, KEY04.
                                Case "MOTOROLA TYPE 1 CUSTOM"
                                    ' The display read after these fixed presses must be the
                                    ' fleet-map line for the preset arithmetic to work.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 0" & vbCr & _
                                    "KEY11" & vbCr & "KEY15" & vbCr & "KEY04" & vbCr & "KEY04" & vbCr)
                                    ' An empty FleetMap skips to three KEY11 presses. The
                                    ' base-configuration steps still follow.
                                    If .FleetMap <> String.Empty Then
                                        ' LCD4 is read once, right after the fixed presses.
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD4" & vbCr)
                                        If InStr(L1, "PRESET") > 0 Then
                                            L1 = Mid(L1, 14, 2)
                                            If IsNumericStr(L1) Then c = L1
                                        ElseIf InStr(L1, "USER CUSTOM") > 0 Then
                                            c = 17
                                        End If
                                        If InStr(.FleetMap, "PRESET") > 0 Then
                                            d = CInt(Mid(.FleetMap, 8, 2))
                                        ElseIf InStr(.FleetMap, "CUSTOM") > 0 Then
                                            d = 17
                                        End If
                                        ' Steps between the shown and the wanted map, pressed as
                                        ' KEY08 or KEY07.
                                        c = c - d
                                        ' G1 is emptied so the map presses form their own string.
                                        G1 = String.Empty
                                        If c > 0 Then
                                            For d = 1 To c
                                                G1 = G1 & "KEY08" & vbCr
                                            Next
                                        ElseIf c < 0 Then
                                            For d = c To -1
                                                G1 = G1 & "KEY07" & vbCr
                                            Next
                                        End If
                                        ' KEY04 confirms the map, and the reply starts the block
                                        ' loop.
                                        L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        Do
                                            c = InStr(L1, "BLOCK")
                                            If c = 0 Then
                                                Exit Do
                                            Else
                                                G2 = Mid(L1, c + 6, 1)
                                                If IsNumericStr(G2) Then
                                                    d = CInt(G2)
                                                Else
                                                    Exit Do
                                                End If
                                            End If

                                            e = InStr(L1, "SIZE CODE")
                                            G2 = Mid(L1, e + 10, 2)
                                            If IsNumericStr(G2) Then
                                                e = CInt(G2)
                                            Else
                                                Exit Do
                                            End If

                                            Select Case d
                                                Case 0
                                                    If IsNumericStr(.BlockSize1) Then
                                                        e = e - CInt(.BlockSize1)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 1
                                                    If IsNumericStr(.BlockSize2) Then
                                                        e = e - CInt(.BlockSize2)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 2
                                                    If IsNumericStr(.BlockSize3) Then
                                                        e = e - CInt(.BlockSize3)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 3
                                                    If IsNumericStr(.BlockSize4) Then
                                                        e = e - CInt(.BlockSize4)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 4
                                                    If IsNumericStr(.BlockSize5) Then
                                                        e = e - CInt(.BlockSize5)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 5
                                                    If IsNumericStr(.BlockSize6) Then
                                                        e = e - CInt(.BlockSize6)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 6
                                                    If IsNumericStr(.BlockSize7) Then
                                                        e = e - CInt(.BlockSize7)
                                                    Else
                                                        e = 0
                                                    End If
                                                Case 7
                                                    If IsNumericStr(.BlockSize8) Then
                                                        e = e - CInt(.BlockSize8)
                                                    Else
                                                        e = 0
                                                    End If
                                            End Select

                                            G1 = String.Empty
                                            If e > 0 Then
                                                For d = 1 To e
                                                    G1 = G1 & "KEY08" & vbCr
                                                Next
                                            ElseIf e < 0 Then
                                                For d = e To -1
                                                    G1 = G1 & "KEY07" & vbCr
                                                Next
                                            End If
                                            ' KEY04 confirms the block, and LCD3 and LCD4 are read
                                            ' back for the next pass.
                                            L1 = fMain.TxrxSerialPortDLULModes(G1 & "KEY04" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr)
                                        Loop While c <> 0
                                    Else
                                        ' An empty FleetMap still reaches KEY02 2 and the
                                        ' base-configuration loop below.
                                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                                    End If

                                    ' KEY02 2 and KEY04 lead into the six-entry base-configuration
                                    ' loop.
                                    fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr)
                                    ' KEY04 in its own call, after KEY02 2, leads to the first
                                    ' base screen.
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' Up to 50 polls covering entries 1 to 6, each with base,
                                    ' upper, spacing and offset.
                                    For d = 1 To 50
                                        Application.DoEvents()
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD3" & vbCr & "LCD4" & vbCr)
                                        If InStr(L1, "ERROR") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQUENCY 1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL1") > 0 OrElse InStr(L1, "OFFSET CHANNEL 1") > 0 Then
                                            ' The offset is keyed without its sign, and LCD2 is
                                            ' read back to check the direction.
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            ' KEY15 is pressed once only when LCD2's PLUS or MINUS
                                            ' disagrees with the "-" in the field.
                                            If G2.Contains("PLUS") AndAlso .OffsetChan1.Contains("-") Then
                                                ' OffsetChan1 "-40" with PLUS shown sends one KEY15
                                                ' before the confirming KEY04.
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan1.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL2") > 0 OrElse InStr(L1, "OFFSET CHANNEL 2") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan2.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan2.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL3") > 0 OrElse InStr(L1, "OFFSET CHANNEL 3") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan3.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan3.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq4)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq4)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq4) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL4") > 0 OrElse InStr(L1, "OFFSET CHANNEL 4") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan4.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan4.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan4.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq5)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq5)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq5) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL5") > 0 OrElse InStr(L1, "OFFSET CHANNEL 5") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan5.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan5.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan5.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq6)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq6)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq6) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL6") > 0 OrElse InStr(L1, "OFFSET CHANNEL 6") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan6.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan6.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan6.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            ' KEY04 confirms entry 6's direction before the loop
                                            ' ends.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                            ' Offset channel 6 ends the loop.
                                            Exit For
                                        End If
                                    Next

                                    ' Up to four KEY11 presses until TRUNK TYPE shows on LCD3.
                                    For f = 1 To 4
                                        ' The TRUNK TYPE search reads LCD3 after each KEY11.
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr)
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next

                                    ' Same BC796D digits as the other cases: Record on 5 and
                                    ' ActivityID on 8, then KEY04 for EndCode and for the plan.
                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .CCPlan <> String.Empty Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' One call sends the flags, EndCode, the optional plan and
                                    ' KEY11.
                                    fMain.TxrxSerialPortDLULModes(G1)

                                ' Type 2 Custom: same six-entry loop and flags as Type 1 Custom,
                                ' entered right after the trunk type.
                                Case "MOTOROLA TYPE 2 CUSTOM"
                                    ' Type 2 Custom takes its trunk digit from ConvertULTrunk and
                                    ' has no fleet-map step.
                                    fMain.TxrxSerialPortDLULModes("KEY02 1" & vbCr & "KEY02 " & _
                                                                  ConvertULTrunk(.TrunkType) & vbCr)
                                    ' A single KEY04 leads into the six-entry loop, with no KEY02
                                    ' 2 before it.
                                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                    ' Up to 50 polls. The loop ends on BASE CONFIG 1 or after
                                    ' offset channel 6.
                                    For d = 1 To 50
                                        Application.DoEvents()
                                        L1 = fMain.TxrxSerialPortDLULModes("LCD3" & vbCr & "LCD4" & vbCr)
                                        If InStr(L1, "ERROR") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 1") > 0 Then
                                            Exit For
                                        ElseIf InStr(L1, "BASE FREQUENCY 1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq1)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY1") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq1) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL1") > 0 OrElse InStr(L1, "OFFSET CHANNEL 1") > 0 Then
                                            ' Offset without sign, followed by the same LCD2
                                            ' direction check as Type 1 Custom.
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan1.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan1.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan1.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq2)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY2") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq2) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL2") > 0 OrElse InStr(L1, "OFFSET CHANNEL 2") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan2.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan2.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan2.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq3)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY3") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq3) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL3") > 0 OrElse InStr(L1, "OFFSET CHANNEL 3") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan3.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan3.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan3.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq4)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq4)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY4") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq4) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL4") > 0 OrElse InStr(L1, "OFFSET CHANNEL 4") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan4.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan4.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan4.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq5)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq5)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY5") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq5) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL5") > 0 OrElse InStr(L1, "OFFSET CHANNEL 5") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan5.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan5.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan5.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE CONFIG 6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                        ElseIf InStr(L1, "BASE FREQUENCY 6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.BaseFreq6)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "UPPER FREQUENCY6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(FormatBaseFreqA(.UpperFreq6)) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "SPACE FREQUENCY6") > 0 Then
                                            fMain.TxrxSerialPortDLULModes(fMain.InsertKey(.SpaceFreq6) & _
                                            "KEY04" & vbCr)
                                        ElseIf InStr(L1, "OFFSET CHANNEL6") > 0 OrElse InStr(L1, "OFFSET CHANNEL 6") > 0 Then
                                            G2 = fMain.TxrxSerialPortDLULModes(fMain.InsertKey(Format(Val(.OffsetChan6.Replace("-", String.Empty)), "000")) & _
                                            "KEY04" & vbCr & "LCD2" & vbCr)
                                            If G2.Contains("PLUS") AndAlso .OffsetChan6.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            ElseIf G2.Contains("MINUS") AndAlso Not .OffsetChan6.Contains("-") Then
                                                fMain.TxrxSerialPortDLULModes("KEY15" & vbCr)
                                            End If
                                            ' The final KEY04 confirms entry 6 before Exit For.
                                            fMain.TxrxSerialPortDLULModes("KEY04" & vbCr)
                                            ' Last entry screen for this type.
                                            Exit For
                                        End If
                                    Next

                                    ' Up to four KEY11 presses before the flags.
                                    For f = 1 To 4
                                        L1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "LCD3" & vbCr)
                                        If InStr(L1, "TRUNK TYPE") > 0 Then
                                            Exit For
                                        End If
                                    Next

                                    If .Delay <> String.Empty Then
                                        G1 = G1 & "KEY02 4" & vbCr & "KEY02 " & RS_ConvertULDelay_A(.Delay) & vbCr
                                    End If
                                    If .Record = True Then
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 5" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ActivityID = True Then
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 8" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .ICall <> String.Empty Then
                                        G1 = G1 & "KEY02 9" & vbCr & "KEY02 " & ConvertULTrunk(.ICall) & vbCr
                                    End If
                                    If .Sbit = True Then
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY02 0" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .EndCode = True Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 1" & vbCr
                                    Else
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 2" & vbCr
                                    End If
                                    If .CCPlan <> String.Empty Then
                                        G1 = G1 & "KEY04" & vbCr & "KEY02 " & ConvertULTrunkCCPlan(.CCPlan, .TrunkType) & vbCr
                                    End If

                                    G1 = G1 & "KEY11" & vbCr
                                    ' The flags and optional plan go out with KEY11 in one call.
                                    fMain.TxrxSerialPortDLULModes(G1)
                                ' Unknown types press KEY11 twice and leave the bank untouched.
                                Case Else
                                    ' Besides unknown names, the plain Motorola Type 2 names land
                                    ' here, since this model only has the P25 forms.
                                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                            End Select
                        End If
                    End With
                Next
        End Select
        ' Runs after every model's branch, including a _RadioType with no branch here.
        RS_SendOutOfMenu()
    End Sub

End Class
