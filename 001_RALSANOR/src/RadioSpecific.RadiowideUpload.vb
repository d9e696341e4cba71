' Builds the text commands sent to a scanner radio over the serial link and arranges part of the
' main window, with the command choice made per radio model. Most setting routines read a control
' on the DynRW_A form, pick a fixed KEY and menu command sequence for the current _RadioType, and
' pass the whole carriage-return-separated batch to fMain.TxrxSerialPortDLULModes, whose reply
' text some of them parse. For several models a routine first reads the display with an LCD
' command, pulls a position out with General.GetRadioData and calls RS_GoMenuSearch_A before its
' menu keys, so that read must come first. RS_NormPolls refills the shared txPoll buffer with the
' status queries for the model, and the tone routines turn the gap between the chosen tone and the
' radio's current tone into repeated arrow key commands, using the ordinal table in
' RS_GetCTCSSValue. Option Compare Text makes string equality and Select Case matching in this
' module case-insensitive.
Option Compare Text

Imports System.IO.Ports
Imports Newtonsoft.Json

Partial Module RadioSpecific
    ''' <summary>
    ''' Sets the main form's outer size from a wanted content size: the width is used as given, and
    ''' the height has the window chrome added to it, so callers pass the size of the area below the
    ''' menu rather than the full window.
    ''' </summary>
    Private Sub SizeHelper(ByVal Width1 As Integer, ByVal Height1 As Integer)

        ' The two assignments run in this order and the second one sets the final height; for
        ' example, with Height1 = 400 and a 24 pixel menu strip the form ends at 400 + 24 + 38 =
        ' 462 pixels high.
        With fMain
            'Initial resize will refit the buttons and displays correctly 
            .Size = New Size(Width1, Height1 + SystemInformation.CaptionHeight + SystemInformation.MenuHeight * 1 + 5)
            'after the first twice a time it seems kind of stable 
            .Size = New Size(Width1, Height1 + .MenuStrip1.Height + 38)
        End With

    End Sub

    'Repositions the Mute and Hold buttons
    Public Sub SetControlsDisplayOnly()

        ' Places the Hold and Mute buttons inside the Display1 area according to
        ' ShowControlsDisplayOnly; a value other than 0, 1 or 2 leaves both buttons' visibility as
        ' it was and still repositions Mute.
        Select Case ShowControlsDisplayOnly
            ' Mode 0 hides both buttons; their positions are still updated below so they are in
            ' place if a later call shows them.
            Case 0
                VirtualScanner1.Hold_Button.Visible = False
                VirtualScanner1.Mute_Button.Visible = False
            ' Mode 1 puts Hold on the bottom row to the left of Mute, with a 4 pixel gap from
            ' Mute's left edge; only Mute's width is used here, so it does not matter that Mute is
            ' moved afterwards.
            Case 1
                VirtualScanner1.Hold_Button.Visible = True
                VirtualScanner1.Hold_Button.Location = New Point((VirtualScanner1.Display1.Width - VirtualScanner1.Mute_Button.Width) - VirtualScanner1.Hold_Button.Width - 4, (VirtualScanner1.Display1.Height - VirtualScanner1.Hold_Button.Height) - 2)
                VirtualScanner1.Mute_Button.Visible = True
            ' Mode 2 stacks Hold directly above Mute at the right edge, 4 pixels above Mute's top,
            ' using Mute's height to clear it.
            Case 2
                VirtualScanner1.Hold_Button.Visible = True
                VirtualScanner1.Hold_Button.Location = New Point(VirtualScanner1.Display1.Width - VirtualScanner1.Mute_Button.Width - 2, VirtualScanner1.Display1.Height - VirtualScanner1.Hold_Button.Height - VirtualScanner1.Mute_Button.Height - 4)
                VirtualScanner1.Mute_Button.Visible = True
        End Select

        ' Mute always sits in the bottom-right corner of Display1 with a 2 pixel margin, whatever
        ' mode is set.
        VirtualScanner1.Mute_Button.Location = New Point(VirtualScanner1.Display1.Width - VirtualScanner1.Mute_Button.Width - 2, VirtualScanner1.Display1.Height - VirtualScanner1.Mute_Button.Height - 2)

        ' This runs after the mode switch, so for these models Hold stays hidden even in modes 1
        ' and 2 while Mute follows the mode.
        Select Case _RadioType
            Case RadioType.UBCD3600XLT, RadioType.SDS100, RadioType.SDS200, RadioType.BCD436HP, RadioType.BCD536HP, RadioType.USDS100 'serial port commands don't work
                VirtualScanner1.Hold_Button.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the shared txPoll buffer with one poll cycle for the current model; the buffer is
    ''' emptied in place rather than replaced, so anything holding a reference to it sees the new
    ''' contents.
    ''' </summary>
    Public Sub RS_NormPolls()
        ' Without a buffer there is nothing to fill, so the call does nothing until txPoll has
        ' been created.
        If txPoll Is Nothing Then Exit Sub
        txPoll.Length = 0

        ' A pending key command from KeyPressedFlag is put at position 0 so it goes out ahead of
        ' the status queries in the same cycle; this routine does not clear the flag.
        If KeyPressedFlag <> String.Empty Then
            txPoll.Insert(0, KeyPressedFlag)
        End If

        ' Every command ends with vbCr so the batch can be sent as one string; a model not named
        ' in any case gets an empty buffer apart from a pending key command.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D
                'commonmode poll only gets execute in the signal status and display only switch cases
                txPoll.Append("IDN" & vbCr &
                              "RIF" & vbCr &
                              "QUF" & vbCr &
                              "DMF" & vbCr &
                              "MD" & vbCr &
                              "SQ" & vbCr &
                              "SG" & vbCr &
                              "TB" & vbCr &
                              "AW" & vbCr &
                              "CDN" & vbCr &
                              "LCD" & vbCr)

            Case RadioType.BC780XLT
                'commonmode poll only gets execute in the signal status and display only switch cases
                txPoll.Append("IDN" & vbCr &
                              "RIF" & vbCr &
                              "QUF" & vbCr &
                              "MD" & vbCr &
                              "SQ" & vbCr &
                              "SG" & vbCr &
                              "TB" & vbCr &
                              "CDN" & vbCr &
                              "LCD" & vbCr)

            Case RadioType.BC785D, RadioType.BC796D
                'commonmode poll only gets execute in the signal status and display only switch cases
                txPoll.Append("IDN" & vbCr &
                              "RIF" & vbCr &
                              "QUF" & vbCr &
                              "DMF" & vbCr &
                              "MD" & vbCr &
                              "SQ" & vbCr &
                              "SG" & vbCr &
                              "AR" & vbCr &
                              "TB" & vbCr &
                              "AW" & vbCr &
                              "CDN" & vbCr &
                              "LCD" & vbCr)

            ' These models share the same six-query poll; the larger group below adds one more
            ' query to the same list.
            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                'commonmode poll only gets execute in the signal status and display only switch cases
                txPoll.Append("MDL" & vbCr &
                              "STS" & vbCr &
                              "GLG" & vbCr &
                              "VOL" & vbCr &
                              "SQL" & vbCr &
                              "PWR" & vbCr)

            ' The extra GSI,1 query is always appended for this group, and GWF,1 is added on top
            ' only when the info mode mentions Waterfall.
            Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT
                'commonmode poll only gets execute in the signal status and display only switch cases
                txPoll.Append("MDL" & vbCr &
                              "STS" & vbCr &
                              "GLG" & vbCr &
                              "VOL" & vbCr &
                              "SQL" & vbCr &
                              "PWR" & vbCr &
                              "GSI,1" & vbCr)

                ' The waterfall query is decided on every rebuild, so switching the info mode
                ' changes the next poll cycle without further calls.
                If ScannerData1.InfoMode.Contains("Waterfall") Then txPoll.Append("GWF,1" & vbCr)

        End Select
    End Sub

    ''' <summary>
    ''' Sends the weather alert setting from CheckBox6; the On and Off batches for the first group
    ''' differ in the fourth selection digit (1 for checked, 2 for unchecked) and in how many KEY11
    ''' commands follow it.
    ''' </summary>
    Public Sub RS_SendULRWWA_A()
        Select Case _RadioType
            ' Each batch opens with KEY11 and then walks the menu with KEY02 digit selections
            ' before ending with KEY11 presses.
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                If DynRW_A.CheckBox6.Checked = True Then
                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                  "KEY02 1" & vbCr &
                                                  "KEY02 1" & vbCr &
                                                  "KEY02 2" & vbCr &
                                                  "KEY02 1" & vbCr & 'WEATHER/ALERT
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr)
                Else '0
                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                  "KEY02 1" & vbCr &
                                                  "KEY02 1" & vbCr &
                                                  "KEY02 2" & vbCr &
                                                  "KEY02 2" & vbCr & 'WEATHER/ALERT
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr)

                End If
            ' The BC780XLT uses direct WAN and WAF commands instead of walking the menu; checked
            ' sends KEY10 and then WAN twice, unchecked sends one WAF.
            Case RadioType.BC780XLT
                If DynRW_A.CheckBox6.Checked = True Then
                    fMain.TxrxSerialPortDLULModes("KEY10" & vbCr &
                                                  "WAN" & vbCr &
                                                  "WAN" & vbCr)
                Else
                    fMain.TxrxSerialPortDLULModes("WAF" & vbCr)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Sends the record setting from CheckBox5; in each batch the last KEY02 digit carries the
    ''' choice, 1 when checked and 2 when unchecked.
    ''' </summary>
    Public Sub RS_SendULRWRecord_A()
        Select Case _RadioType
            Case RadioType.BC780XLT
                If DynRW_A.CheckBox5.Checked = True Then
                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                "KEY02 4" & vbCr &
                                                "KEY02 5" & vbCr &
                                                "KEY02 1" & vbCr &
                                                "KEY11" & vbCr &
                                                "KEY11" & vbCr)
                Else
                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                "KEY02 4" & vbCr &
                                                "KEY02 5" & vbCr &
                                                "KEY02 2" & vbCr &
                                                "KEY11" & vbCr &
                                                "KEY11" & vbCr)
                End If
            ' For these models the menu position is read from the radio first, so the reply of the
            ' first batch decides where RS_GoMenuSearch_A moves before the KEY04 batch is sent.
            Case RadioType.BC796D, RadioType.BC785D
                Dim str1 As String = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                ' The reply of KEY11, KEY02 1 and LCD is parsed with the SERVICE OPTION marker and
                ' argument 3; if the display text differs, strPosition comes back as whatever
                ' GetRadioData gives for it and is passed on unchanged.
                Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                ' Must run before the KEY04 batch, because that batch's selections are only sent
                ' after this navigation.
                RS_GoMenuSearch_A(strPosition)
                If DynRW_A.CheckBox5.Checked = True Then
                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY02 6" & vbCr & "KEY02 1" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                Else
                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY02 6" & vbCr & "KEY02 2" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sends the attenuation setting from CheckBox10, with selection digit 1 for On and 2 for Off
    ''' as the inline comments mark.
    ''' </summary>
    Public Sub RS_SendULRWAtt_A()
        Select Case _RadioType
            ' Same read-then-navigate pattern as the record setting: LCD reply, GetRadioData
            ' position, RS_GoMenuSearch_A, then the KEY04 menu batch.
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                Dim str1 As String = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                RS_GoMenuSearch_A(strPosition)
                If DynRW_A.CheckBox10.Checked = True Then
                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                   "KEY02 4" & vbCr &
                                                   "KEY02 1" & vbCr & 'On
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr)
                Else '0
                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                   "KEY02 4" & vbCr &
                                                   "KEY02 2" & vbCr & 'Off
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr)


                End If
            ' The BC780XLT goes straight through its own menu path (KEY02 4 then 3) without
            ' reading the display first.
            Case RadioType.BC780XLT '"Attenuation"
                If DynRW_A.CheckBox10.Checked = True Then
                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                  "KEY02 4" & vbCr &
                                                  "KEY02 3" & vbCr &
                                                  "KEY02 1" & vbCr &
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr)
                Else '0
                    fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                  "KEY02 4" & vbCr &
                                                  "KEY02 3" & vbCr &
                                                  "KEY02 2" & vbCr &
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr)

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Sends the chain setting from CheckBox19 using the read-then-navigate pattern; the menu item
    ''' is KEY02 1 and the choice digit is 1 for On and 2 for Off.
    ''' </summary>
    Public Sub RS_SendULRWChain_A()
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                Dim str1 As String = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                RS_GoMenuSearch_A(strPosition)
                If DynRW_A.CheckBox19.Checked = True Then
                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                  "KEY02 1" & vbCr &
                                                  "KEY02 1" & vbCr & 'On
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr)
                Else '0
                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                  "KEY02 1" & vbCr &
                                                  "KEY02 2" & vbCr & 'Off
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr &
                                                  "KEY11" & vbCr)


                End If
            ' No commands are sent for this model, so the checkbox has no effect on it here.
            Case RadioType.BC780XLT

        End Select

    End Sub

    ''' <summary>
    ''' Sends the delay choice from ComboBox15; the two model groups build the selection digit
    ''' differently.
    ''' </summary>
    Public Sub RS_SendULRWDelay_A()
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                Dim str1 As String = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                RS_GoMenuSearch_A(strPosition)
                ' The digit comes from RS_ConvertULDelay_A applied to the selected item's text, so
                ' the combo must have a selection when this runs.
                fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                               "KEY02 3" & vbCr &
                                               "KEY02 " & RS_ConvertULDelay_A(DynRW_A.ComboBox15.SelectedItem.ToString) & vbCr &
                                               "KEY11" & vbCr &
                                               "KEY11" & vbCr &
                                               "KEY11" & vbCr)

            ' Here the digit is the zero-based SelectedIndex plus 1; for example the third entry
            ' (index 2) sends KEY02 3.
            Case RadioType.BC780XLT
                fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                               "KEY02 4" & vbCr &
                                               "KEY02 2" & vbCr &
                                               "KEY02 " & (DynRW_A.ComboBox15.SelectedIndex + 1).ToString & vbCr &
                                               "KEY11" & vbCr &
                                               "KEY11" & vbCr)
        End Select
    End Sub


    ''' <summary>
    ''' Switches the tone squelch mode from ComboBox16 (0 Off, 1 CTCSS, 2 DCS), refills ComboBox17
    ''' with the matching tone list, and, for the tone modes, selects in ComboBox17 the tone the
    ''' radio reports back.
    ''' </summary>
    Public Sub RS_SendULRWCTCSS_DCS()
        ' Any exception in the command exchange or the reply parsing is caught and dropped, so a
        ' failed read leaves ComboBox17 as it was at the point of failure.
        Try
            Dim str1 As String

            Select Case _RadioType
                Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                    str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                    Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                    RS_GoMenuSearch_A(strPosition)
                    ' Another index, including -1 with nothing chosen, sends no tone commands
                    ' after the menu navigation.
                    Select Case DynRW_A.ComboBox16.SelectedIndex
                        Case 0 'Off

                            ' The Off case empties the tone list and sends the menu path with
                            ' selection 3; the reply is not read back.
                            DynRW_A.ComboBox17.Items.Clear()
                            str1 = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                               "KEY02 5" & vbCr &
                                                               "KEY02 3" & vbCr &
                                                               "KEY11" & vbCr &
                                                               "KEY11" & vbCr &
                                                               "KEY11" & vbCr)

                        Case 1 'CTCSS

                            DynRW_A.ComboBox17.Items.Clear()
                            ' The list is filled before SelectedItem is set below, because the
                            ' reply text can only be selected once it is an item of the list.
                            DynRW_A.ComboBox17.Items.AddRange(General.AddToneDataCTCSS_A)
                            str1 = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                                   "KEY02 5" & vbCr &
                                                                   "KEY02 1" & vbCr &
                                                                   "LCD1" & vbCr &
                                                                   "LCD3" & vbCr &
                                                                   "LCD4" & vbCr &
                                                                   "KEY04" & vbCr &
                                                                   "KEY11" & vbCr &
                                                                   "KEY11" & vbCr &
                                                                   "KEY11" & vbCr)

                            ' The reply to LCD1, LCD3 and LCD4 is parsed after the [CTCSS marker
                            ' and the Hz suffix is dropped, so that text matches the plain numbers
                            ' in the tone list.
                            DynRW_A.ComboBox17.SelectedItem = General.GetRadioData(str1, "[CTCSS", 1).Replace("Hz", "")

                        Case 2 'DCS
                            DynRW_A.ComboBox17.Items.Clear()
                            DynRW_A.ComboBox17.Items.AddRange(General.AddToneDataDCS_A)
                            str1 = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                               "KEY02 5" & vbCr &
                                                               "KEY02 2" & vbCr &
                                                               "LCD1" & vbCr &
                                                               "LCD3" & vbCr &
                                                               "LCD4" & vbCr &
                                                               "KEY04" & vbCr &
                                                               "KEY11" & vbCr &
                                                               "KEY11" & vbCr &
                                                               "KEY11" & vbCr)

                            DynRW_A.ComboBox17.SelectedItem = General.GetRadioData(str1, "[DCS", 2)

                    End Select

                ' The BC780XLT needs no read-then-navigate step; its path is KEY11 followed by
                ' KEY02 4, KEY02 4 and the mode digit, and it reads one line with LCD LINE1.
                Case RadioType.BC780XLT

                    Select Case DynRW_A.ComboBox16.SelectedIndex
                        Case 0 'Off

                            DynRW_A.ComboBox17.Items.Clear()
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 3" & vbCr &
                                                                   "LCD LINE1" & vbCr &
                                                                   "KEY11" & vbCr &
                                                                   "KEY11" & vbCr)

                        Case 1 'CTCSS
                            DynRW_A.ComboBox17.Items.Clear()
                            DynRW_A.ComboBox17.Items.AddRange(General.AddToneDataCTCSS_A)
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 1" & vbCr &
                                                                   "LCD LINE1" & vbCr &
                                                                   "KEY04" & vbCr &
                                                                   "KEY11" & vbCr &
                                                                   "KEY11" & vbCr)

                            ' The current tone is taken from fixed columns: Mid is one-based, so
                            ' characters 21 to 27 of the reply are used; a reply whose text there
                            ' is " 88.5Hz" becomes "88.5".
                            DynRW_A.ComboBox17.SelectedItem = Mid(str1, 21, 7).Replace("Hz", "").Trim

                        Case 2 'DCS
                            DynRW_A.ComboBox17.Items.Clear()
                            DynRW_A.ComboBox17.Items.AddRange(General.AddToneDataDCS_A)
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 2" & vbCr &
                                                                   "LCD LINE1" & vbCr &
                                                                   "KEY04" & vbCr &
                                                                   "KEY11" & vbCr &
                                                                   "KEY11" & vbCr)

                            ' For DCS the same seven characters are only trimmed, since no Hz
                            ' suffix is removed.
                            DynRW_A.ComboBox17.SelectedItem = Mid(str1, 21, 7).Trim

                    End Select

            End Select

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Moves the radio's tone to the one chosen in ComboBox17 by stepping with arrow keys: it reads
    ''' the radio's current tone screen, gets a signed step count, sends that many up or down key
    ''' commands in chunks, then leaves the menu.
    ''' </summary>
    Public Sub RS_SendULRWTone_A()
        Try
            ' With no tone chosen there is no target to step to, so nothing is sent.
            If DynRW_A.ComboBox17.SelectedIndex = -1 Then Exit Sub
            Dim i3 As Integer
            Dim str1 As String
            Dim str2 As String = String.Empty

            ' Only BC296D, BC780XLT, BC796D and BC785D have cases here; any other model sends
            ' nothing.
            Select Case _RadioType
                Case RadioType.BC296D

                    Select Case DynRW_A.ComboBox16.SelectedIndex
                        Case 1 'CTCSS
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                            Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                            RS_GoMenuSearch_A(strPosition)
                            str1 = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                                   "KEY02 5" & vbCr &
                                                                   "KEY02 1" & vbCr &
                                                                   "LCD1" & vbCr &
                                                                   "LCD3" & vbCr &
                                                                   "LCD4" & vbCr)
                            ' A positive result means the chosen tone lies that many places after
                            ' the current one in the ordinal table; for example target 100.0 (12)
                            ' and current 88.5 (8) give 4, so four KEY16 commands are built.
                            i3 = RS_GetArrowsCTCSS_A(str1)

                            ' Zero steps builds no key commands, but the chunked send and the
                            ' closing batch still run.
                            If i3 > 0 Then
                                ' The upper bound is read once when the loop starts, so reusing i3
                                ' as the counter still runs the original count of times.
                                For i3 = 1 To i3
                                    str2 &= "KEY16" & vbCr
                                Next

                            ElseIf i3 < 0 Then
                                ' For a negative count the loop runs from i3 up to -1; with i3 =
                                ' -3 it runs for -3, -2 and -1, adding three KEY15 commands.
                                For i3 = i3 To -1
                                    str2 &= "KEY15" & vbCr
                                Next

                            End If

                        Case 2 'DCS
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                            Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                            RS_GoMenuSearch_A(strPosition)
                            str1 = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                                   "KEY02 5" & vbCr &
                                                                   "KEY02 2" & vbCr &
                                                                   "LCD1" & vbCr &
                                                                   "LCD3" & vbCr &
                                                                   "LCD4" & vbCr)
                            i3 = RS_GetArrowsDCS_A(str1)
                            If i3 > 0 Then
                                For i3 = 1 To i3
                                    str2 &= "KEY16" & vbCr
                                Next

                            ElseIf i3 < 0 Then
                                For i3 = i3 To -1
                                    str2 &= "KEY15" & vbCr
                                Next

                            End If

                    End Select


                    ' Each arrow command is six characters (five letters plus vbCr), so the dashes
                    ' inserted below split the batch into pieces of ten commands each.
                    If str2 IsNot Nothing Then

                        ' The dash position x * 61 allows for the x dashes already inserted; with
                        ' 25 steps (150 characters) dashes go in at 0, 61 and 122, giving an empty
                        ' first piece, two pieces of ten commands and one of five.
                        For x = 0 To 10
                            If str2.Length >= x * 60 + x + 1 Then
                                str2 = str2.Insert(x * 60 + x, "-")
                            End If
                        Next

                        ' Splitting on the dash turns the marked string back into separate
                        ' batches; the first element is empty because the first dash is at
                        ' position 0.
                        Dim words As String() = str2.Split("-".ToCharArray())

                        ' Each piece is sent with its own call, so the radio gets at most ten
                        ' arrow commands per exchange for up to ten full pieces, with any rest in
                        ' the final piece.
                        For Each word In words
                            fMain.TxrxSerialPortDLULModes(word)
                        Next

                    End If

                    ' The closing batch confirms with KEY04 and then backs out with KEY11 presses;
                    ' this group uses three of them.
                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr)

                ' The BC780XLT reads its tone screen without the navigation step, and steps with
                ' KEY08 for positive counts and KEY07 for negative ones.
                Case RadioType.BC780XLT

                    Select Case DynRW_A.ComboBox16.SelectedIndex
                        Case 1 'CTCSS
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 1" & vbCr &
                                                                   "LCD LINE1" & vbCr)

                            ' The reply comes from LCD LINE1, which RS_GetArrowsCTCSS_A reads at
                            ' its fixed columns for this model.
                            i3 = RS_GetArrowsCTCSS_A(str1)

                            If i3 > 0 Then
                                For i3 = 1 To i3
                                    str2 &= "KEY08" & vbCr
                                Next
                            ElseIf i3 < 0 Then
                                For i3 = i3 To -1
                                    str2 &= "KEY07" & vbCr
                                Next
                            End If

                        Case 2 'DCS
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 4" & vbCr &
                                                                   "KEY02 2" & vbCr &
                                                                   "LCD LINE1" & vbCr)
                            i3 = RS_GetArrowsDCS_A(str1)

                            If i3 > 0 Then
                                For i3 = 1 To i3
                                    str2 &= "KEY08" & vbCr
                                Next
                            ElseIf i3 < 0 Then
                                For i3 = i3 To -1
                                    str2 &= "KEY07" & vbCr
                                Next
                            End If

                    End Select

                    If str2 IsNot Nothing Then

                        For x = 0 To 10
                            If str2.Length >= x * 60 + x + 1 Then
                                str2 = str2.Insert(x * 60 + x, "-")
                            End If
                        Next

                        Dim words As String() = str2.Split("-".ToCharArray())

                        For Each word In words
                            fMain.TxrxSerialPortDLULModes(word)
                        Next

                    End If

                    ' This model's closing batch backs out with two KEY11 presses instead of
                    ' three.
                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr)

                ' Same read-then-navigate steps as the BC296D, but stepping uses KEY08 and KEY07
                ' like the BC780XLT.
                Case RadioType.BC796D, RadioType.BC785D
                    Select Case DynRW_A.ComboBox16.SelectedIndex
                        Case 1 'CTCSS
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                            Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                            RS_GoMenuSearch_A(strPosition)
                            str1 = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                                   "KEY02 5" & vbCr &
                                                                   "KEY02 1" & vbCr &
                                                                   "LCD1" & vbCr &
                                                                   "LCD3" & vbCr &
                                                                   "LCD4" & vbCr)

                            i3 = RS_GetArrowsCTCSS_A(str1)
                            If i3 > 0 Then
                                For i3 = 1 To i3
                                    str2 &= "KEY08" & vbCr
                                Next
                            ElseIf i3 < 0 Then
                                For i3 = i3 To -1
                                    str2 &= "KEY07" & vbCr
                                Next
                            End If

                        Case 2 'DCS
                            str1 = fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY02 1" & vbCr & "LCD" & vbCr)
                            Dim strPosition As String = General.GetRadioData(str1, "SERVICE OPTION", 3)

                            RS_GoMenuSearch_A(strPosition)
                            str1 = fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                                   "KEY02 5" & vbCr &
                                                                   "KEY02 2" & vbCr &
                                                                   "LCD1" & vbCr &
                                                                   "LCD3" & vbCr &
                                                                   "LCD4" & vbCr)

                            i3 = RS_GetArrowsDCS_A(str1)
                            If i3 > 0 Then
                                For i3 = 1 To i3
                                    str2 &= "KEY08" & vbCr
                                Next
                            ElseIf i3 < 0 Then
                                For i3 = i3 To -1
                                    str2 &= "KEY07" & vbCr
                                Next
                            End If

                    End Select

                    If str2 IsNot Nothing Then

                        For x = 0 To 10
                            If str2.Length >= x * 60 + x + 1 Then
                                str2 = str2.Insert(x * 60 + x, "-")
                            End If
                        Next

                        Dim words As String() = str2.Split("-".ToCharArray())

                        For Each word In words
                            fMain.TxrxSerialPortDLULModes(word)
                        Next

                    End If

                    fMain.TxrxSerialPortDLULModes("KEY04" & vbCr &
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr &
                                                   "KEY11" & vbCr)
            End Select

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends the setting chosen in ComboBox13 (0 OFF, 1 QUICK, 2 PRIORITY); the last KEY02 digit is
    ''' always the selected index plus 1, and any other index sends nothing.
    ''' </summary>
    Public Sub RS_SendULRWCT_A()
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                ' For this group the menu path is KEY02 3 then KEY02 8 before the choice digit.
                Select Case DynRW_A.ComboBox13.SelectedIndex
                    Case 0 '"OFF"
                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                             "KEY02 3" & vbCr &
                                             "KEY02 8" & vbCr &
                                             "KEY02 1" & vbCr &
                                             "KEY11" & vbCr &
                                             "KEY11" & vbCr)

                    Case 1 '"QUICK"
                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                             "KEY02 3" & vbCr &
                                             "KEY02 8" & vbCr &
                                             "KEY02 2" & vbCr &
                                             "KEY11" & vbCr &
                                             "KEY11" & vbCr)


                    Case 2 '"PRIORITY"
                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                             "KEY02 3" & vbCr &
                                             "KEY02 8" & vbCr &
                                             "KEY02 3" & vbCr &
                                             "KEY11" & vbCr &
                                             "KEY11" & vbCr)
                End Select'"CC SRCH"

            ' The BC780XLT reaches the same choice through KEY02 1 then KEY02 9.
            Case RadioType.BC780XLT
                Select Case DynRW_A.ComboBox13.SelectedIndex
                    Case 0 '"OFF"
                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                             "KEY02 1" & vbCr &
                                             "KEY02 9" & vbCr &
                                             "KEY02 1" & vbCr &
                                             "KEY11" & vbCr &
                                             "KEY11" & vbCr)

                    Case 1 '"QUICK"
                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                             "KEY02 1" & vbCr &
                                             "KEY02 9" & vbCr &
                                             "KEY02 2" & vbCr &
                                             "KEY11" & vbCr &
                                             "KEY11" & vbCr)


                    Case 2 '"PRIORITY"
                        fMain.TxrxSerialPortDLULModes("KEY11" & vbCr &
                                             "KEY02 1" & vbCr &
                                             "KEY02 9" & vbCr &
                                             "KEY02 3" & vbCr &
                                             "KEY11" & vbCr &
                                             "KEY11" & vbCr)
                End Select'"SIZE OPTION"
        End Select


    End Sub

    ''' <summary>
    ''' Sends the CheckBox20 setting as a single direct command, APN when checked and APF when not,
    ''' with no menu navigation.
    ''' </summary>
    Public Sub RS_SendULRWAPCO_A()
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                If DynRW_A.CheckBox20.Checked = True Then
                    fMain.TxrxSerialPortDLULModes("APN" & vbCr)
                Else
                    fMain.TxrxSerialPortDLULModes("APF" & vbCr)
                End If
            ' No command is sent for this model.
            Case RadioType.BC780XLT

        End Select

    End Sub

    'These get the "arrows"
    Private Function RS_GetArrowsCTCSS_A(ByVal str1 As String) As Integer
        ' Returns the signed number of arrow steps from the radio's current CTCSS tone, parsed out
        ' of str1, to the tone chosen in ComboBox17, as target position minus current position in
        ' the RS_GetCTCSSValue table; 0 means no steps.
        Dim str2 As String
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC796D, RadioType.BC785D
                ' The current tone is found after the CTCSS marker in the display reply, with Hz
                ' removed so it matches the table keys such as "88.5".
                str2 = General.GetRadioData(str1, "CTCSS", 1).Trim.Replace("Hz", "") 'this is the current radio
                If str2 <> String.Empty Then
                    Dim i2 As Integer
                    i2 = RS_GetCTCSSValue(DynRW_A.ComboBox17.SelectedItem.ToString)
                    ' A chosen tone missing from the table maps to 0, and then no stepping is
                    ' attempted instead of a step count measured from position 0.
                    If i2 > 0 Then
                        Return i2 - RS_GetCTCSSValue(str2)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If

            Case RadioType.BC780XLT
                ' The BC780XLT reply is read at the same fixed columns 21 to 27 used when the tone
                ' list is filled.
                str2 = Mid(str1, 21, 7).Replace("Hz", "").Trim 'this is the current radio
                If str2 <> String.Empty Then
                    Dim i2 As Integer
                    i2 = RS_GetCTCSSValue(DynRW_A.ComboBox17.SelectedItem.ToString)
                    If i2 > 0 Then
                        Return i2 - RS_GetCTCSSValue(str2)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If

        End Select
        ' Reached for models not handled above, so those models get no arrow steps.
        Return 0

    End Function

    ''' <summary>
    ''' Maps a CTCSS tone text to its 1-based position in the tone list (67.0 is 1, 250.3 is 38);
    ''' the difference of two positions is the number of arrow presses between them, so the order of
    ''' these cases must follow the order the radio steps through.
    ''' </summary>
    Private Function RS_GetCTCSSValue(ByVal instr1 As String) As Integer
        Select Case instr1
            Case "67.0"
                Return 1
            Case "71.9"
                Return 2
            Case "74.4"
                Return 3
            Case "77.0"
                Return 4
            Case "79.7"
                Return 5
            Case "82.5"
                Return 6
            Case "85.4"
                Return 7
            Case "88.5"
                Return 8
            Case "91.5"
                Return 9
            Case "94.8"
                Return 10
            Case "97.4"
                Return 11
            Case "100.0"
                Return 12
            Case "103.5"
                Return 13
            Case "107.2"
                Return 14
            Case "110.9"
                Return 15
            Case "114.8"
                Return 16
            Case "118.8"
                Return 17
            Case "123.0"
                Return 18
            Case "127.3"
                Return 19
            Case "131.8"
                Return 20
            Case "136.5"
                Return 21
            Case "141.3"
                Return 22
            Case "146.2"
                Return 23
            Case "151.4"
                Return 24
            Case "156.7"
                Return 25
            Case "162.2"
                Return 26
            Case "167.9"
                Return 27
            Case "173.8"
                Return 28
            Case "179.9"
                Return 29
            Case "186.2"
                Return 30
            Case "192.8"
                Return 31
            Case "203.5"
                Return 32
            Case "210.7"
                Return 33
            Case "218.1"
                Return 34
            Case "225.7"
                Return 35
            Case "233.6"
                Return 36
            Case "241.8"
                Return 37
            Case "250.3"
                Return 38
            ' Any text not listed, including an empty string or one with a unit suffix left on,
            ' returns 0, which callers treat as an unknown tone.
            Case Else
                Return 0

        End Select

    End Function


End Module
