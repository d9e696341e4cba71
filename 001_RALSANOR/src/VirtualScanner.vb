' Drives an on-screen scanner front panel. It sizes the display for the selected radio model,
' turns knob turns, key presses, Hold and Mute into command strings handed to KEYtxPoll, and draws
' its own Hold and Mute buttons. Knob handlers compare each new position with the last one kept in
' the field re, so the direction and size of a turn become repeated key codes or a computed RF
' frequency string. Press-and-release handlers share fMain.TimerKeyDown and KeyDownType:
' mouse-down starts the timer and records the control name, and mouse-up stops it and clears the
' name. Mute_Button, Mute_CheckBox and TempVol work together so that muting saves the current
' volume and unmuting sends it back. Option Compare Text makes every = and Select Case string
' comparison below ignore case.
Option Compare Text

Imports System.Drawing.Drawing2D

''' <summary>
''' The keypad, knob and front-panel button handlers return at once when fMain.Allow(2, Nothing) is
''' False. The Hold button, Mute button and mute check box handlers send their commands without that
''' check.
''' </summary>
Public Class VirtualScanner

    ''' <summary>
    ''' Runs when the form loads. Models not named in the Select keep Display1's current size.
    ''' </summary>
    Private Sub VirtualScanner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Moving both buttons to the front of the z-order keeps them drawn and clickable over any
        ' control that overlaps them.
        Hold_Button.BringToFront()
        Mute_Button.BringToFront()

        ' Each group of models gets a fixed display width and height in pixels; e.g. a BCD436HP
        ' gets 292 by 263.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                Display1.Size = New Size(305, 113)
            Case RadioType.BC780XLT
                Display1.Size = New Size(350, 132)
            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                Display1.Size = New Size(281, 119)
            Case RadioType.BCD536HP, RadioType.UBCD536PT
                Display1.Size = New Size(436, 107)
            Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                Display1.Size = New Size(292, 263)
            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                Display1.Size = New Size(362, 263)
        End Select
    End Sub

    ''' <summary>
    ''' Reacts to every change of Mute_CheckBox.Checked, whether it comes from a click or from
    ''' Mute_Button_MouseDown. It sends the matching command, swaps the icon, and keeps
    ''' Mute_Button.Tag and MuteAudioWiFi in step with the check state.
    ''' </summary>
    Private Sub Mute_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Mute_CheckBox.CheckedChanged
        ' Checked False means the box was just cleared, so this branch unmutes.
        If Mute_CheckBox.Checked = False Then
            ' Picks the MuteOff icon whose width matches the current icon (16, 20, 24 or 32), so
            ' the icon keeps its size. Any other width, or no image, leaves the icon unchanged.
            If Mute_CheckBox.Image IsNot Nothing Then If Mute_CheckBox.Image.Size.Width = 16 Then Mute_CheckBox.Image = My.Resources.MuteOff16 Else If Mute_CheckBox.Image.Size.Width = 20 Then Mute_CheckBox.Image = My.Resources.MuteOff20 Else If Mute_CheckBox.Image.Size.Width = 24 Then Mute_CheckBox.Image = My.Resources.MuteOff24 Else If Mute_CheckBox.Image.Size.Width = 32 Then Mute_CheckBox.Image = My.Resources.MuteOff32
            ' When fMain.SOIP_C1 exists, no command goes to the radio; only the
            ' MuteSOIPClientAudio flag changes.
            If fMain.SOIP_C1 Is Nothing Then
                If FrontPanel_DMA1 IsNot Nothing Then
                    ' Restores the volume held in TempVol, which the mute branch below saved from
                    ' the volume knob; e.g. TempVol 9 sends "VOL,9".
                    KEYtxPoll("VOL," & TempVol)
                ElseIf FrontPanel_HP1 IsNot Nothing Then
                    KEYtxPoll("VOL," & TempVol)
                ElseIf FrontPanel_SDS1 IsNot Nothing Then
                    KEYtxPoll("VOL," & TempVol)
                Else
                    ' Without any front panel the radio gets the MUA command instead of a volume
                    ' value; the mute branch sends MUN in the same case.
                    KEYtxPoll("MUA")
                End If
            Else
                MuteSOIPClientAudio = False
            End If
            ' Tag "0" makes Mute_Button_Paint draw the raised look and tells Mute_Button_MouseDown
            ' that the next press mutes.
            Mute_Button.Tag = "0"
        Else
            ' Picks the MuteOn icon of the same width, mirroring the unmute branch.
            If Mute_CheckBox.Image IsNot Nothing Then If Mute_CheckBox.Image.Size.Width = 16 Then Mute_CheckBox.Image = My.Resources.MuteOn16 Else If Mute_CheckBox.Image.Size.Width = 20 Then Mute_CheckBox.Image = My.Resources.MuteOn20 Else If Mute_CheckBox.Image.Size.Width = 24 Then Mute_CheckBox.Image = My.Resources.MuteOn24 Else If Mute_CheckBox.Image.Size.Width = 32 Then Mute_CheckBox.Image = My.Resources.MuteOn32
            ' Same routing as the unmute branch, but the knob value is saved to TempVol before the
            ' volume is forced to 0, so unmuting can put it back.
            If fMain.SOIP_C1 Is Nothing Then
                If FrontPanel_DMA1 IsNot Nothing Then
                    TempVol = FrontPanel_DMA1.ScannerKnob2.Value
                    KEYtxPoll("VOL,0")
                ElseIf FrontPanel_HP1 IsNot Nothing Then
                    TempVol = FrontPanel_HP1.ScannerKnob2.Value
                    ' On a BCD536HP or UBCD536PT, VOL,0 is sent only when MuteCharacteristics is 0
                    ' or 1. For other models on this panel it is always sent, and TempVol is saved
                    ' either way.
                    If ((_RadioType = RadioType.BCD536HP OrElse _RadioType = RadioType.UBCD536PT) AndAlso (MuteCharacteristics = 0 OrElse MuteCharacteristics = 1)) OrElse (_RadioType <> RadioType.BCD536HP AndAlso _RadioType <> RadioType.UBCD536PT) Then KEYtxPoll("VOL,0")
                ElseIf FrontPanel_SDS1 IsNot Nothing Then
                    TempVol = FrontPanel_SDS1.ScannerKnob2.Value
                    ' Same rule as for the HP panel, applied to the SDS200 and SDS200E.
                    If ((_RadioType = RadioType.SDS200 OrElse _RadioType = RadioType.SDS200E) AndAlso (MuteCharacteristics = 0 OrElse MuteCharacteristics = 1)) OrElse (_RadioType <> RadioType.SDS200 AndAlso _RadioType <> RadioType.SDS200E) Then KEYtxPoll("VOL,0")
                Else
                    KEYtxPoll("MUN")
                End If
            Else
                ' Only the flag is set here, so on this path TempVol keeps whatever value it held
                ' before.
                MuteSOIPClientAudio = True
            End If
            Mute_Button.Tag = "1"
        End If
        ' MuteAudioWiFi always ends equal to the check state, whichever route was taken.
        MuteAudioWiFi = Mute_CheckBox.Checked
        ' Repaints Mute_Button so its look follows the Tag just set.
        Mute_Button.Invalidate()
    End Sub

    ''' <summary>
    ''' Runs only when the check box itself is clicked. CheckBox toggles Checked before raising
    ''' Click, so Checked already holds the new state here. Setting Checked from code, as
    ''' Mute_Button_MouseDown does, raises CheckedChanged but not Click.
    ''' </summary>
    Private Sub Mute_CheckBox_Click(sender As Object, e As EventArgs) Handles Mute_CheckBox.Click
        If Mute_CheckBox.Checked = False Then
            ' With MuteAllInstances on, every other running copy of the program that has a main
            ' window receives the message. With it off, only this window is affected.
            If MuteAllInstances Then
                Dim ProcessList = GetProcesses1()
                For Each ProcessHandle In ProcessList
                    Native.SendMessage(ProcessHandle, &H8008, IntPtr.Zero, IntPtr.Zero) 'Unmute Audio
                Next
            End If
        Else
            If MuteAllInstances Then
                Dim ProcessList = GetProcesses1()
                For Each ProcessHandle In ProcessList
                    Native.SendMessage(ProcessHandle, &H8009, IntPtr.Zero, IntPtr.Zero) 'Mute Audio
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends the keypad code for the clicked key, looked up by the sender control's Name. The
    ''' sender must be a UserControl or the cast throws.
    ''' </summary>
    Private Sub Keypad_A1_ButtonClick(sender As Object, e As EventArgs) Handles Keypad_A1.ButtonClick
        If fMain.Allow(2, Nothing) = False Then Exit Sub
        KEYtxPoll(RS_Keypad(DirectCast(sender, UserControl).Name, False))
    End Sub

    ''' <summary>
    ''' Starts the key-down timer and records which key is held. The command itself is sent by
    ''' Keypad_A1_ButtonClick, not on release.
    ''' </summary>
    Private Sub Keypad_A1_ButtonMouseDown(sender As Object, e As MouseEventArgs) Handles Keypad_A1.ButtonMouseDown
        If fMain.Allow(2, Nothing) = False Then Exit Sub

        fMain.TimerKeyDown.Start()
        ' KeyDownType holds the held key's control name until mouse-up clears it.
        KeyDownType = DirectCast(sender, UserControl).Name
    End Sub

    ''' <summary>
    ''' Stops the timer and clears KeyDownType without sending anything.
    ''' </summary>
    Private Sub Keypad_A1_ButtonMouseUp(sender As Object, e As MouseEventArgs) Handles Keypad_A1.ButtonMouseUp
        If fMain.Allow(2, Nothing) = False Then Exit Sub

        fMain.TimerKeyDown.Stop()
        KeyDownType = String.Empty
    End Sub


    ''' <summary>
    ''' Front-panel buttons of all three panel types share this handler. The pressed control's name
    ''' stays in KeyDownType while fMain.TimerKeyDown runs.
    ''' </summary>
    Public Sub ButtonMouseDown(ByVal ScannerControlName As String) Handles FrontPanel_DMA1.ButtonMouseDown, FrontPanel_HP1.ButtonMouseDown, FrontPanel_SDS1.ButtonMouseDown
        If fMain.Allow(2, Nothing) = False Then Exit Sub

        fMain.TimerKeyDown.Start()
        KeyDownType = ScannerControlName
    End Sub


    ''' <summary>
    ''' Sends the button code on release only if fMain.TimerKeyDown is still enabled at this point.
    ''' If the timer was already stopped, release sends nothing and leaves KeyDownType as it is.
    ''' </summary>
    Public Sub ButtonMouseUp(ByVal ScannerControlName As String) Handles FrontPanel_DMA1.ButtonMouseUp, FrontPanel_HP1.ButtonMouseUp, FrontPanel_SDS1.ButtonMouseUp
        If fMain.Allow(2, Nothing) = False Then Exit Sub

        If fMain.TimerKeyDown.Enabled Then
            fMain.TimerKeyDown.Stop()
            KeyDownType = String.Empty
            KEYtxPoll(RS_Keypad(ScannerControlName, False))
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a knob sends the RS_Keypad code for that knob name with False.
    ''' </summary>
    Public Sub KnobDoubleClick(ByVal ScannerControlName As String) Handles FrontPanel_DMA1.KnobDoubleClick, FrontPanel_HP1.KnobDoubleClick, FrontPanel_SDS1.KnobDoubleClick
        If fMain.Allow(2, Nothing) = False Then Exit Sub
        KEYtxPoll(RS_Keypad(ScannerControlName, False))
    End Sub

    ''' <summary>
    ''' Holding a knob sends the code for the same name with True; no other handler here passes
    ''' True.
    ''' </summary>
    Public Sub KnobHold(ByVal ScannerControlName As String) Handles FrontPanel_DMA1.KnobHold, FrontPanel_HP1.KnobHold, FrontPanel_SDS1.KnobHold
        If fMain.Allow(2, Nothing) = False Then Exit Sub
        KEYtxPoll(RS_Keypad(ScannerControlName, True))
    End Sub

    ''' <summary>
    ''' Last knob position seen by KnobValueChanged. It starts at 0 and is shared by every radio
    ''' branch, by ScannerControl_A1 and by the ScannerKnob3 of each front panel, so the first turn
    ''' after start is measured against 0.
    ''' </summary>
    Private re As Integer
    ''' <summary>
    ''' Steps text sent with the last knob move, checked so that an unchanged AUTO setting is not
    ''' sent again. It starts as Nothing, which compares unequal to "AUTO", so the first move always
    ''' sends an ST line.
    ''' </summary>
    Private rf As String
    ''' <summary>
    ''' Turns knob movement into commands. Models read through ScannerControl_A1 convert its Value
    ''' into positions and send repeated key codes or an RF frequency. Front-panel models send
    ''' squelch or volume values for knobs 1 and 2, and one step key per change of knob 3.
    ''' </summary>
    Public Sub KnobValueChanged(ByVal ScannerControlName As String) Handles ScannerControl_A1.KnobValueChanged, FrontPanel_DMA1.KnobValueChanged, FrontPanel_HP1.KnobValueChanged, FrontPanel_SDS1.KnobValueChanged
        ' Ignores changes before loading has finished, when fMain.Allow(2, Nothing) is False, and
        ' when ViewType is 2.
        If ProgramFinishedLoading = False Then Exit Sub

        If fMain.Allow(2, Nothing) = False Then Exit Sub
        If ViewType = 2 Then Exit Sub

        Dim KnobCurrentPosition As Integer
        Dim KeyIndex As String = String.Empty
        Dim FrequencyToSend As Integer
        Dim StepsSize As Integer
        Dim CurrentStepSize As Integer

        ' Lets pending window messages run before the knob values are read, so other event
        ' handlers can run at this point.
        Application.DoEvents()

        ' Models are grouped by where their knobs are read: ScannerControl_A1 for the first three
        ' Cases, then FrontPanel_DMA1, FrontPanel_HP1 or FrontPanel_SDS1. A model matching no Case
        ' does nothing.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC780XLT
                ' Exits without touching re when the control is absent.
                If ScannerControl_A1 Is Nothing Then Exit Sub
                ' Integer division gives one position per 18 units of Value; e.g. Values 90
                ' through 107 all give position 5, so small moves inside that span send nothing.
                KnobCurrentPosition = ScannerControl_A1.Value \ 18
                ' In ScannerMode 30 only key codes are sent. A jump of 10 or more positions sends
                ' ten KEY07 or KEY08 lines, and any smaller change sends one; e.g. re 3 and new
                ' position 7 sends a single KEY07.
                If ScannerMode = 30 Then
                    If KnobCurrentPosition >= re + 10 Then
                        KeyIndex = "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr
                    ElseIf KnobCurrentPosition <= re - 10 Then
                        KeyIndex = "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr
                    ElseIf KnobCurrentPosition > re Then
                        KeyIndex = "KEY07" & vbCr
                    ElseIf KnobCurrentPosition < re Then
                        KeyIndex = "KEY08" & vbCr
                    End If
                Else
                    ' The displayed frequency without its dot becomes the integer that the step
                    ' increments below are added to. A non-numeric display stops the handler
                    ' without updating re.
                    Dim TempStr1 As String = ScannerData1.Frequency.Replace(".", "")
                    If IsNumericStr(TempStr1) Then
                        FrequencyToSend = CInt(TempStr1)
                    Else
                        Exit Sub
                    End If

                    ' Maps the Steps text to an increment, e.g. "12.5K" to 125. AUTO and any
                    ' unlisted text leave CurrentStepSize at 0; AUTO uses the per-range increments
                    ' below instead.
                    Select Case ScannerControl_A1.Steps
                        Case "5K"
                            CurrentStepSize = 50
                        Case "7.5K"
                            CurrentStepSize = 75
                        Case "10K"
                            CurrentStepSize = 100
                        Case "12.5K"
                            CurrentStepSize = 125
                        Case "25K"
                            CurrentStepSize = 250
                        Case "50K"
                            CurrentStepSize = 500
                        Case "100K"
                            CurrentStepSize = 1000
                    End Select

                    ' Turning up clears the search-down flag and moves by StepsSize positions;
                    ' e.g. re 4 and position 7 give StepsSize 3.
                    If KnobCurrentPosition > re Then
                        ScannerData1.ScanSearchDownDirection = False
                        StepsSize = KnobCurrentPosition - re
                        ' With ScannerMode below 9 and a "+" at display column 25, a new frequency
                        ' is computed and sent as one RF command. Otherwise, with a "+" at column
                        ' 26 or on a BC250D, the move becomes StepsSize KEY07 lines. If neither
                        ' holds, KeyIndex stays empty.
                        If ScannerMode < 9 AndAlso Mid(DisplayData, 25, 1) = "+" Then
                            ' Each range picks its AUTO increment; e.g. 1500000 with AUTO and
                            ' StepsSize 2 adds 50 twice to give 1500100, and 4000000 with "12.5K"
                            ' and StepsSize 3 gives 4000375. Ranges set to a fixed value jump to
                            ' the start of the next stepping range. The range 13000000 to 20000000
                            ' wraps to 250000, and values above 20000000 stay unchanged.
                            Select Case FrequencyToSend
                                Case 0 To 249999
                                    FrequencyToSend = 250000
                                Case 250000 To 279999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 50 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 280000 To 539999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 100 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 540000 To 719999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 500 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 720000 To 759999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 50 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 760000 To 879999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 500 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 880000 To 1079999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 1000 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 1080000 To 1369999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 250 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 1370000 To 1619999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 50 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 1620000 To 1739999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 125 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 1740000 To 2159999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 500 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 2160000 To 2249999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 50 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 2250000 To 3999999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 500 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 4000000 To 5119999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 125 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 5120000 To 8059999
                                    FrequencyToSend = 8060000
                                Case 8060000 To 8239874
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 125 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 8239875 To 8490124
                                    FrequencyToSend = 8490125
                                Case 8490125 To 8689874
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 125 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 8689875 To 8940124
                                    FrequencyToSend = 8940125
                                Case 8940125 To 9559999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 125 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 9560000 To 12399999
                                    FrequencyToSend = 12400000
                                Case 12400000 To 12999999
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend + 125 * StepsSize Else FrequencyToSend = FrequencyToSend + CurrentStepSize * StepsSize
                                Case 13000000 To 20000000
                                    FrequencyToSend = 250000
                            End Select
                            ' Pads the result to eight digits and appends the Steps text; e.g.
                            ' 1500100 with AUTO gives "RF01500100 AUTO".
                            KeyIndex = "RF" & Format(FrequencyToSend, "00000000") & " " & ScannerControl_A1.Steps & vbCr
                        ElseIf Mid(DisplayData, 26, 1) = "+" OrElse _RadioType = RadioType.BC250D Then
                            ' One KEY07 line per position moved, so a turn of 3 positions sends
                            ' three lines.
                            For i = 1 To StepsSize
                                KeyIndex = KeyIndex & "KEY07" & vbCr
                            Next
                        End If
                    ElseIf KnobCurrentPosition < re Then
                        ' Turning down sets the search-down flag. StepsSize is the positive
                        ' distance; e.g. re 7 and position 5 give 2.
                        ScannerData1.ScanSearchDownDirection = True
                        StepsSize = re - KnobCurrentPosition
                        If ScannerMode < 9 AndAlso Mid(DisplayData, 25, 1) = "+" Then
                            ' Ranges here are shifted up by one from the upward table, so a value
                            ' on a range's lower edge steps with the increment of the range below.
                            ' For example, 280000 with AUTO and StepsSize 1 falls in 250001 To
                            ' 280000 and becomes 279950. Values at or below 250000 wrap to
                            ' 13000000, and gaps snap down to a fixed value such as 5120000 or
                            ' 9560000. Values from 13000001 to 20000000 drop to 13000000.
                            Select Case FrequencyToSend
                                Case 0 To 250000
                                    FrequencyToSend = 13000000
                                Case 250001 To 280000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 50 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 280001 To 540000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 100 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 540001 To 720000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 500 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 720001 To 760000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 50 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 760001 To 880000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 500 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 880001 To 1080000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 1000 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 1080001 To 1370000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 250 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 1370001 To 1620000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 50 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 1620001 To 1740000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 125 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 1740001 To 2160000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 500 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 2160001 To 2250000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 50 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 2250001 To 4000000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 500 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 4000001 To 5120000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 125 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 5120001 To 8060000
                                    FrequencyToSend = 5120000
                                Case 8060001 To 8240000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 125 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 8240001 To 8490125
                                    FrequencyToSend = 8239850
                                Case 8490126 To 8689875
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 125 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 8689876 To 8940125
                                    FrequencyToSend = 8689875
                                Case 8940126 To 9560000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 125 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 9560001 To 12400000
                                    FrequencyToSend = 9560000
                                Case 12400001 To 13000000
                                    If ScannerControl_A1.Steps = "AUTO" Then FrequencyToSend = FrequencyToSend - 125 * StepsSize Else FrequencyToSend = FrequencyToSend - CurrentStepSize * StepsSize
                                Case 13000001 To 20000000
                                    FrequencyToSend = 13000000
                            End Select
                            ' Built the same way as for an upward turn; e.g. 279950 with AUTO
                            ' gives "RF00279950 AUTO".
                            KeyIndex = "RF" & Format(FrequencyToSend, "00000000") & " " & ScannerControl_A1.Steps & vbCr
                        ElseIf Mid(DisplayData, 26, 1) = "+" OrElse _RadioType = RadioType.BC250D Then
                            ' One KEY08 line per position moved down.
                            For i = 1 To StepsSize
                                KeyIndex = KeyIndex & "KEY08" & vbCr
                            Next
                        End If
                    End If
                End If
                ' Sends only when the position really changed. An ST line carrying the Steps text
                ' goes first unless both the previous and the current Steps are AUTO. For example,
                ' rf "10K" with Steps "AUTO" sends "ST AUTO" plus the keys once, and later AUTO
                ' moves send the keys alone. If KeyIndex stayed empty, only the ST line or an
                ' empty string is sent.
                If KnobCurrentPosition <> re Then
                    If rf = "AUTO" AndAlso ScannerControl_A1.Steps = "AUTO" Then
                        KEYtxPoll(KeyIndex)
                    Else
                        KEYtxPoll("ST " & ScannerControl_A1.Steps & vbCr & KeyIndex)
                    End If
                    ' rf changes only when a command actually went out.
                    rf = ScannerControl_A1.Steps
                End If
                ' re is updated even when nothing was sent, so the next change is measured from
                ' this position.
                re = KnobCurrentPosition

            Case RadioType.BC785D
                If ScannerControl_A1 Is Nothing Then Exit Sub
                ' Uses the same 18-unit positions and 10-position jump rule as ScannerMode 30
                ' above, in every mode, and never computes a frequency.
                KnobCurrentPosition = ScannerControl_A1.Value \ 18
                If KnobCurrentPosition >= re + 10 Then
                    KeyIndex = "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr & "KEY07" & vbCr
                    ScannerData1.ScanSearchDownDirection = False
                ElseIf KnobCurrentPosition <= re - 10 Then
                    KeyIndex = "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr & "KEY08" & vbCr
                    ScannerData1.ScanSearchDownDirection = True
                ElseIf KnobCurrentPosition > re Then
                    KeyIndex = "KEY07" & vbCr
                    ScannerData1.ScanSearchDownDirection = False
                ElseIf KnobCurrentPosition < re Then
                    KeyIndex = "KEY08" & vbCr
                    ScannerData1.ScanSearchDownDirection = True
                End If
                If KnobCurrentPosition <> re Then
                    If rf = "AUTO" AndAlso ScannerControl_A1.Steps = "AUTO" Then
                        KEYtxPoll(KeyIndex)
                    Else
                        KEYtxPoll("ST " & ScannerControl_A1.Steps & vbCr & KeyIndex)
                    End If
                    rf = ScannerControl_A1.Steps
                End If
                re = KnobCurrentPosition

            Case RadioType.BC296D, RadioType.BC796D
                If ScannerControl_A1 Is Nothing Then Exit Sub
                KnobCurrentPosition = ScannerControl_A1.Value \ 18
                ' Same as the BC785D branch, but with KEY15 for up and KEY16 for down.
                If KnobCurrentPosition >= re + 10 Then
                    KeyIndex = "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr & "KEY15" & vbCr
                    ScannerData1.ScanSearchDownDirection = False
                ElseIf KnobCurrentPosition <= re - 10 Then
                    KeyIndex = "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr & "KEY16" & vbCr
                    ScannerData1.ScanSearchDownDirection = True
                ElseIf KnobCurrentPosition > re Then
                    KeyIndex = "KEY15" & vbCr
                    ScannerData1.ScanSearchDownDirection = False
                ElseIf KnobCurrentPosition < re Then
                    KeyIndex = "KEY16" & vbCr
                    ScannerData1.ScanSearchDownDirection = True
                End If
                If KnobCurrentPosition <> re Then
                    If rf = "AUTO" AndAlso ScannerControl_A1.Steps = "AUTO" Then
                        KEYtxPoll(KeyIndex)
                    Else
                        KEYtxPoll("ST " & ScannerControl_A1.Steps & vbCr & KeyIndex)
                    End If
                    rf = ScannerControl_A1.Steps
                End If
                re = KnobCurrentPosition

            ' These models read their knobs from FrontPanel_DMA1 and ignore ScannerControl_A1; the
            ' branch exits if that panel is absent.
            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD260DN, RadioType.UBCD260DN
                If FrontPanel_DMA1 Is Nothing Then Exit Sub
                ' Knob names are compared without regard to case under Option Compare Text; any
                ' other name sends nothing.
                Select Case ScannerControlName
                    Case "ScannerKnob1"
                        ' Sends the raw knob value with a space after the comma, e.g. "SQL, 5",
                        ' unlike the other front-panel groups.
                        KEYtxPoll("SQL, " & FrontPanel_DMA1.ScannerKnob1.Value)

                    Case "ScannerKnob2"
                        ' While muted, the volume knob sends nothing, so moving it cannot undo the
                        ' mute.
                        If Mute_CheckBox.Checked = False Then KEYtxPoll("VOL, " & FrontPanel_DMA1.ScannerKnob2.Value)

                    Case "ScannerKnob3"
                        ' Knob 3 sends one KEY,>,P or KEY,<,P per change, however far it moved;
                        ' e.g. going from 2 to 6 still sends a single KEY,>,P.
                        KnobCurrentPosition = FrontPanel_DMA1.ScannerKnob3.Value
                        If KnobCurrentPosition > re Then
                            KeyIndex = "KEY,>,P" & vbCr
                            ScannerData1.ScanSearchDownDirection = False
                        ElseIf KnobCurrentPosition < re Then
                            KeyIndex = "KEY,<,P" & vbCr
                            ScannerData1.ScanSearchDownDirection = True
                        End If
                        If KnobCurrentPosition <> re Then KEYtxPoll(KeyIndex)
                        re = KnobCurrentPosition
                End Select

            Case RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD160DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBC125XLT, RadioType.UBC126AT
                If FrontPanel_DMA1 Is Nothing Then Exit Sub
                Select Case ScannerControlName
                    Case "ScannerKnob1"
                        ' In ScannerMode 30 the squelch knob sends nothing. String.Contains is
                        ' case-sensitive even under Option Compare Text, so the check needs
                        ' "SQUELCH LEVEL" in capitals in DisplayData.
                        If ScannerMode <> 30 Then
                            If Not DisplayData.Contains("SQUELCH LEVEL") Then
                                ' When that text is not on the display, KEY,F,H and KEY,^,P go
                                ' before the SQL value. Both forms end with KEY,F,R.
                                KEYtxPoll("KEY,F,H" & vbCr & "KEY,^,P" & vbCr & "SQL," & FrontPanel_DMA1.ScannerKnob1.Value & vbCr & "KEY,F,R")
                            Else
                                KEYtxPoll("SQL," & FrontPanel_DMA1.ScannerKnob1.Value & vbCr & "KEY,F,R")
                            End If
                        End If
                    Case "ScannerKnob2"
                        If Mute_CheckBox.Checked = False Then
                            If ScannerMode <> 30 Then
                                ' Same pattern for volume: KEY,^,P goes first unless "VOLUME
                                ' LEVEL" is already shown. Nothing is sent in ScannerMode 30 or
                                ' while muted.
                                If Not DisplayData.Contains("VOLUME LEVEL") Then
                                    KEYtxPoll("KEY,^,P" & vbCr & "VOL," & FrontPanel_DMA1.ScannerKnob2.Value)
                                Else
                                    KEYtxPoll("VOL," & FrontPanel_DMA1.ScannerKnob2.Value)
                                End If
                            End If
                        End If
                        ' TempVol follows the knob even while muted or in ScannerMode 30, so
                        ' unmuting sends the latest knob value.
                        TempVol = FrontPanel_DMA1.ScannerKnob2.Value
                    Case "ScannerKnob3"
                        KnobCurrentPosition = FrontPanel_DMA1.ScannerKnob3.Value
                        If KnobCurrentPosition > re Then
                            KeyIndex = "KEY,>,P" & vbCr
                            ScannerData1.ScanSearchDownDirection = False
                        ElseIf KnobCurrentPosition < re Then
                            KeyIndex = "KEY,<,P" & vbCr
                            ScannerData1.ScanSearchDownDirection = True
                        End If
                        If KnobCurrentPosition <> re Then KEYtxPoll(KeyIndex)
                        re = KnobCurrentPosition
                End Select

            ' Same three-knob handling on FrontPanel_HP1, with no space after the comma in SQL and
            ' VOL.
            Case RadioType.BCD536HP, RadioType.UBCD536PT
                If FrontPanel_HP1 Is Nothing Then Exit Sub
                Select Case ScannerControlName
                    Case "ScannerKnob1"
                        KEYtxPoll("SQL," & FrontPanel_HP1.ScannerKnob1.Value)
                    Case "ScannerKnob2"
                        If Mute_CheckBox.Checked = False Then KEYtxPoll("VOL," & FrontPanel_HP1.ScannerKnob2.Value)
                    Case "ScannerKnob3"
                        KnobCurrentPosition = FrontPanel_HP1.ScannerKnob3.Value
                        If KnobCurrentPosition > re Then
                            KeyIndex = "KEY,>,P" & vbCr
                            ScannerData1.ScanSearchDownDirection = False
                        ElseIf KnobCurrentPosition < re Then
                            KeyIndex = "KEY,<,P" & vbCr
                            ScannerData1.ScanSearchDownDirection = True
                        End If
                        If KnobCurrentPosition <> re Then KEYtxPoll(KeyIndex)
                        re = KnobCurrentPosition
                End Select

            ' Same handling again on FrontPanel_SDS1 for the BCD436HP, UBCD3600XLT, UBCD436PT and
            ' SDS models.
            Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT
                If FrontPanel_SDS1 Is Nothing Then Exit Sub
                Select Case ScannerControlName
                    Case "ScannerKnob1"
                        KEYtxPoll("SQL," & FrontPanel_SDS1.ScannerKnob1.Value)
                    Case "ScannerKnob2"
                        If Mute_CheckBox.Checked = False Then KEYtxPoll("VOL," & FrontPanel_SDS1.ScannerKnob2.Value)
                    Case "ScannerKnob3"
                        KnobCurrentPosition = FrontPanel_SDS1.ScannerKnob3.Value
                        If KnobCurrentPosition > re Then
                            KeyIndex = "KEY,>,P" & vbCr
                            ScannerData1.ScanSearchDownDirection = False
                        ElseIf KnobCurrentPosition < re Then
                            KeyIndex = "KEY,<,P" & vbCr
                            ScannerData1.ScanSearchDownDirection = True
                        End If
                        If KnobCurrentPosition <> re Then KEYtxPoll(KeyIndex)
                        re = KnobCurrentPosition
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Sends an RF command for the frequency typed in ScannerControl_A1.ComboBox3. It uses the
    ''' selected step, or under AUTO a step derived from the frequency digits.
    ''' </summary>
    Private Sub VFO_A1_ButtonClick(ByVal Name As String) Handles ScannerControl_A1.ButtonClick
        If fMain.Allow(2, Nothing) = False Then Exit Sub

        Try
            Dim TempStr1 As String = String.Empty
            If ScannerControl_A1.Steps = "AUTO" Then
                ' The text without its dot plus "00" is parsed; e.g. "151.8200" becomes 151820000.
                ' If it is not numeric, TempStr1 stays empty and the command ends with a bare
                ' space.
                If IsNumericStr(ScannerControl_A1.ComboBox3.Text.Replace(".", "") & "00") Then
                    ' CInt throws on a value beyond the Integer range; the Catch below swallows it
                    ' and no command is sent.
                    Dim TempInt1 As Integer = CInt(ScannerControl_A1.ComboBox3.Text.Replace(".", "") & "00")
                    ' Divisors are tried in order and the first that divides wins. For example,
                    ' 151820000 Mod 5000 is 0, so it gets 5K; a value that no listed divisor fits
                    ' gets AUTO.
                    If TempInt1 Mod 5000 = 0 Then
                        TempStr1 = "5K"
                    ElseIf TempInt1 Mod 6250 = 0 Then
                        TempStr1 = "6.25K"
                    ElseIf TempInt1 Mod 7500 = 0 Then
                        TempStr1 = "7.5K"
                    ElseIf TempInt1 Mod 10000 = 0 Then
                        TempStr1 = "10K"
                    ElseIf TempInt1 Mod 12500 = 0 Then
                        TempStr1 = "12.5K"
                    ElseIf TempInt1 Mod 25000 = 0 Then
                        TempStr1 = "25K"
                    ElseIf TempInt1 Mod 50000 = 0 Then
                        TempStr1 = "50K"
                    ElseIf TempInt1 Mod 100000 = 0 Then
                        TempStr1 = "100K"
                    Else
                        TempStr1 = "AUTO"
                    End If
                End If
            Else
                TempStr1 = ScannerControl_A1.Steps
            End If

            ' The frequency is sent as typed, without its dot and without padding; e.g. "151.8200"
            ' sends "RF1518200 5K".
            KEYtxPoll("RF" & ScannerControl_A1.ComboBox3.Text.Replace(".", "") & " " & TempStr1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A double-click on the ScannerControl_A1 knob always sends KEY14, whatever the model.
    ''' </summary>
    Private Sub VFO_A1_KnobDoubleClick(ByVal Name As String) Handles ScannerControl_A1.KnobDoubleClick
        If fMain.Allow(2, Nothing) = False Then Exit Sub

        KEYtxPoll("KEY14")
    End Sub

    ''' <summary>
    ''' Tag "1" makes the next paint draw the pressed gradient.
    ''' </summary>
    Private Sub Hold_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Hold_Button.MouseDown
        Hold_Button.Tag = "1"
        Hold_Button.Invalidate()
    End Sub

    ''' <summary>
    ''' Releasing Hold restores the raised look and sends the Hold key code for the radio family in
    ''' ScannerClass. Classes outside 1 to 5, and class-1 models not listed, send nothing.
    ''' </summary>
    Private Sub Hold_Button_MouseUp(sender As Object, e As MouseEventArgs) Handles Hold_Button.MouseUp
        Hold_Button.Tag = "0"
        Hold_Button.Invalidate()

        Select Case ScannerClass
            Case 1
                Select Case _RadioType
                    Case RadioType.BC250D, RadioType.BC780XLT
                        KEYtxPoll(RS_Keypad("ScannerButton1", False))

                    Case RadioType.BC785D, RadioType.BC296D, RadioType.BC796D
                        KEYtxPoll(RS_Keypad("ScannerButton5", False))
                End Select

            Case 2, 5
                KEYtxPoll(RS_Keypad("ScannerButton19", False))

            Case 3
                KEYtxPoll(RS_Keypad("ScannerButton21", False))

            Case 4
                KEYtxPoll(RS_Keypad("ScannerButton3", False))
        End Select
    End Sub

    ''' <summary>
    ''' Draws the button by hand: a vertical gradient from WhiteSmoke at the top to Silver at the
    ''' bottom when raised, reversed when Tag is "1". "Hold" is drawn in bold 8.5-point Arial at the
    ''' top-left. Tag must hold a value before the first paint, because ToString is called on it.
    ''' </summary>
    Private Sub Hold_Button_Paint(sender As Object, e As PaintEventArgs) Handles Hold_Button.Paint
        If Hold_Button.Tag.ToString = "0" Then
            Using Backbrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Hold_Button.Width, Hold_Button.Height), Color.WhiteSmoke, Color.Silver, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(Backbrush, New Rectangle(0, 0, Hold_Button.Width, Hold_Button.Height))
            End Using
        Else
            Using Backbrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Hold_Button.Width, Hold_Button.Height), Color.Silver, Color.WhiteSmoke, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(Backbrush, New Rectangle(0, 0, Hold_Button.Width, Hold_Button.Height))
            End Using
        End If
        Using HoldFont As New Font("Arial", 8.5F, FontStyle.Bold)
            e.Graphics.DrawString("Hold", HoldFont, Type_1_SB, New Point(0, 0))
        End Using
        ' Resetting Tag after drawing means the pressed look appears for one paint only. Any later
        ' repaint, even while the mouse is still down, draws the raised look.
        Hold_Button.Tag = "0"
    End Sub

    ''' <summary>
    ''' Toggles mute on each press. Setting Checked raises Mute_CheckBox_CheckedChanged, which sends
    ''' the command, sets the same Tag again and repaints.
    ''' </summary>
    Private Sub Mute_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Mute_Button.MouseDown
        If Mute_Button.Tag.ToString = "0" Then
            Mute_Button.Tag = "1"
            Mute_CheckBox.Checked = True
        Else
            Mute_Button.Tag = "0"
            Mute_CheckBox.Checked = False
        End If
        Mute_Button.Invalidate()
    End Sub

    ''' <summary>
    ''' Unlike Hold_Button_Paint, this leaves Tag unchanged, so the pressed gradient and the
    ''' Type_2_SB text brush stay for as long as mute is on. The raised state uses Type_1_SB.
    ''' </summary>
    Private Sub Mute_Button_Paint(sender As Object, e As PaintEventArgs) Handles Mute_Button.Paint
        If Mute_Button.Tag.ToString = "0" Then
            Using Backbrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Mute_Button.Width, Mute_Button.Height), Color.WhiteSmoke, Color.Silver, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(Backbrush, New Rectangle(0, 0, Mute_Button.Width, Mute_Button.Height))
            End Using
            Using MuteFont As New Font("Arial", 8.5F, FontStyle.Bold)
                e.Graphics.DrawString("Mute", MuteFont, Type_1_SB, New Point(0, 0))
            End Using
        Else
            Using Backbrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Mute_Button.Width, Mute_Button.Height), Color.Silver, Color.WhiteSmoke, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(Backbrush, New Rectangle(0, 0, Mute_Button.Width, Mute_Button.Height))
            End Using
            Using MuteFont As New Font("Arial", 8.5F, FontStyle.Bold)
                e.Graphics.DrawString("Mute", MuteFont, Type_2_SB, New Point(0, 0))
            End Using
        End If
    End Sub

    ''' <summary>The main window handles of the other running instances of this program.</summary>
    Private Function GetProcesses1() As List(Of IntPtr)
        ' Matches processes by this program's process name, drops the current process by Id and
        ' any process whose MainWindowHandle is IntPtr.Zero, and returns the remaining handles.
        ' With no other copy running, the list is empty and the callers' loops send nothing.
        Dim Current As Process = Process.GetCurrentProcess
        Return Process.GetProcessesByName(Current.ProcessName).Where(Function(p) p.Id <> Current.Id AndAlso p.MainWindowHandle <> IntPtr.Zero).Select(Function(p) p.MainWindowHandle).ToList
    End Function

End Class
