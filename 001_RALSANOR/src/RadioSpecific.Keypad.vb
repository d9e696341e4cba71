' Turns the name of a clicked front-panel control into the key-press command text for the selected
' scanner model. It returns an empty string when the control should send nothing. RS_Keypad first
' applies the KeysKnobsDisable lockout. It then picks a per-model table by _RadioType, maps the
' control name to a key code, and adds a press or hold marker in that model's syntax. The
' module-level flag vp carries state between calls: for the KEYnn models it swallows the plain
' call that follows a hold, and for one group it tracks a latched function key mirrored on the
' front panel.
Option Compare Text
Imports Newtonsoft.Json
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Management
Imports Microsoft.VisualBasic.Logging


Partial Module RadioSpecific
    ''' <summary>
    ''' Returns the command for control name str1, with Hold choosing the held form. The result is
    ''' empty for a locked-out control, an unknown name, or a model with no table here. str1 must
    ''' not be Nothing, because Contains is called on it before anything else. Under Option Compare
    ''' Text, every Select Case and &lt;&gt; comparison below ignores letter case.
    ''' </summary>
    Public Function RS_Keypad(str1 As String, Hold As Boolean) As String
        ' KeysKnobsDisable works as a lockout level: 1 blocks buttons only, 2 blocks buttons and
        ' knobs, and any other value blocks nothing. String.Contains is an ordinal, case-sensitive
        ' match that Option Compare Text does not affect, unlike the case-insensitive Select Case
        ' matching below.
        If (str1.Contains("Button") AndAlso (KeysKnobsDisable = 1 OrElse KeysKnobsDisable = 2)) Then
            Return String.Empty
        ElseIf (str1.Contains("Knob") AndAlso (KeysKnobsDisable = 2)) Then
            Return String.Empty
        End If

        ' Stays empty unless a table entry matches, and that empty value is what the caller gets
        ' for an unmapped control.
        Dim str2 = ""
        ' Models with no Case here leave str2 empty, so every control does nothing for them.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC296D
                ' After a held press vp is True, so the next non-hold call is consumed here: vp is
                ' cleared and nothing is sent. Example: holding ScannerButton1 returns KEY07H and
                ' sets vp, the following plain call for any control returns an empty string, and a
                ' further plain call returns its normal code. The two other KEYnn branches repeat
                ' this guard.
                If Not Hold AndAlso vp Then
                    vp = False
                    Return String.Empty
                End If
                ' Set before the lookup, so a name with no entry in this table, such as any knob,
                ' still records the hold state for the next call.
                vp = Hold
                ' Each entry is one command string. Some carry a space and a trailing argument
                ' after the code, and the whole string is sent as a single command.
                Select Case str1
                    Case "ScannerButton1" : str2 = "KEY07"
                    Case "ScannerButton2" : str2 = "KEY11"
                    Case "ScannerButton3" : str2 = "KEY06"
                    Case "ScannerButton4" : str2 = "KEY08"
                    Case "ScannerButton5" : str2 = "KEY01"
                    Case "ScannerButton6" : str2 = "KEY02 1"
                    Case "ScannerButton7" : str2 = "KEY02 4"
                    Case "ScannerButton8" : str2 = "KEY02 7"
                    Case "ScannerButton9" : str2 = "KEY03"
                    Case "ScannerButton10" : str2 = "KEY10"
                    Case "ScannerButton11" : str2 = "KEY02 2"
                    Case "ScannerButton12" : str2 = "KEY02 5"
                    Case "ScannerButton13" : str2 = "KEY02 8"
                    Case "ScannerButton14" : str2 = "KEY02 0"
                    Case "ScannerButton15" : str2 = "KEY09"
                    Case "ScannerButton16" : str2 = "KEY02 3"
                    Case "ScannerButton17" : str2 = "KEY02 6"
                    Case "ScannerButton18" : str2 = "KEY02 9"
                    Case "ScannerButton19" : str2 = "KEY04"
                    Case "ScannerButton20" : str2 = "KEY00"
                    Case "ScannerButton21" : str2 = "KEY13"
                    Case "ScannerButton22" : str2 = "KEY05"
                    Case "ScannerButton23" : str2 = "KEY12"
                End Select
                ' The hold marker is appended with no separator: KEY07 held becomes KEY07H and
                ' KEY02 1 held becomes KEY02 1H. Unmatched names stay empty and get no marker.
                If (str2 <> String.Empty AndAlso Hold = True) Then str2 = $"{str2}H"
            ' Uses the same hold guard and H suffix as the branch above, with a different
            ' assignment of buttons to codes.
            Case RadioType.BC780XLT
                If Not Hold AndAlso vp Then
                    vp = False
                    Return String.Empty
                End If
                vp = Hold
                Select Case str1
                    Case "ScannerButton1" : str2 = "KEY00"
                    Case "ScannerButton2" : str2 = "KEY01"
                    Case "ScannerButton3" : str2 = "KEY13"
                    Case "ScannerButton4" : str2 = "KEY11"
                    Case "ScannerButton5" : str2 = "KEY07"
                    Case "ScannerButton6" : str2 = "KEY09"
                    Case "ScannerButton7" : str2 = "KEY08"
                    Case "ScannerButton8" : str2 = "KEY12"
                    Case "ScannerButton9" : str2 = "KEY02 1"
                    Case "ScannerButton10" : str2 = "KEY02 4"
                    Case "ScannerButton11" : str2 = "KEY02 7"
                    Case "ScannerButton12" : str2 = "KEY03"
                    Case "ScannerButton13" : str2 = "KEY06"
                    Case "ScannerButton14" : str2 = "KEY02 2"
                    Case "ScannerButton15" : str2 = "KEY02 5"
                    Case "ScannerButton16" : str2 = "KEY02 8"
                    Case "ScannerButton17" : str2 = "KEY02 0"
                    Case "ScannerButton18" : str2 = "KEY05"
                    Case "ScannerButton19" : str2 = "KEY02 3"
                    Case "ScannerButton20" : str2 = "KEY02 6"
                    Case "ScannerButton21" : str2 = "KEY02 9"
                    Case "ScannerButton22" : str2 = "KEY04"
                    Case "ScannerButton23" : str2 = "KEY10"
                End Select
                If (str2 <> String.Empty AndAlso Hold = True) Then str2 = $"{str2}H"
            ' Shares the guard and suffix logic of the two KEYnn branches before it; only the
            ' button-to-code table differs.
            Case RadioType.BC785D, RadioType.BC796D
                If Not Hold AndAlso vp Then
                    vp = False
                    Return String.Empty
                End If
                vp = Hold
                Select Case str1
                    Case "ScannerButton1" : str2 = "KEY01"
                    Case "ScannerButton2" : str2 = "KEY10"
                    Case "ScannerButton3" : str2 = "KEY09"
                    Case "ScannerButton4" : str2 = "KEY11"
                    Case "ScannerButton5" : str2 = "KEY07"
                    Case "ScannerButton6" : str2 = "KEY00"
                    Case "ScannerButton7" : str2 = "KEY08"
                    Case "ScannerButton8" : str2 = "KEY13"
                    Case "ScannerButton9" : str2 = "KEY02 1"
                    Case "ScannerButton10" : str2 = "KEY02 4"
                    Case "ScannerButton11" : str2 = "KEY02 7"
                    Case "ScannerButton12" : str2 = "KEY03"
                    Case "ScannerButton13" : str2 = "KEY06"
                    Case "ScannerButton14" : str2 = "KEY02 2"
                    Case "ScannerButton15" : str2 = "KEY02 5"
                    Case "ScannerButton16" : str2 = "KEY02 8"
                    Case "ScannerButton17" : str2 = "KEY02 0"
                    Case "ScannerButton18" : str2 = "KEY05"
                    Case "ScannerButton19" : str2 = "KEY02 3"
                    Case "ScannerButton20" : str2 = "KEY02 6"
                    Case "ScannerButton21" : str2 = "KEY02 9"
                    Case "ScannerButton22" : str2 = "KEY04"
                    Case "ScannerButton23" : str2 = "KEY12"
                End Select
                If (str2 <> String.Empty AndAlso Hold = True) Then str2 = $"{str2}H"
            ' Uses the comma-separated form: the table gives KEY,x and the press marker is added
            ' afterwards. All three knob names are mapped, so at lockout level 1 knob commands
            ' still go through for these models.
            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD260DN, RadioType.UBCD260DN
                Select Case str1
                    Case "ScannerKnob1" : str2 = "KEY,Q"
                    Case "ScannerKnob2" : str2 = "KEY,V"
                    Case "ScannerKnob3" : str2 = "KEY,F"

                    Case "ScannerButton1" : str2 = "KEY,P"
                    Case "ScannerButton2" : str2 = "KEY,W"
                    Case "ScannerButton3" : str2 = "KEY,G"
                    Case "ScannerButton4" : str2 = "KEY,M"
                    Case "ScannerButton5" : str2 = "KEY,L"
                    Case "ScannerButton6" : str2 = "KEY,1"
                    Case "ScannerButton7" : str2 = "KEY,4"
                    Case "ScannerButton8" : str2 = "KEY,7"
                    Case "ScannerButton9" : str2 = "KEY,."
                    Case "ScannerButton10" : str2 = "KEY,2"
                    Case "ScannerButton11" : str2 = "KEY,5"
                    Case "ScannerButton12" : str2 = "KEY,8"
                    Case "ScannerButton13" : str2 = "KEY,0"
                    Case "ScannerButton14" : str2 = "KEY,3"
                    Case "ScannerButton15" : str2 = "KEY,6"
                    Case "ScannerButton16" : str2 = "KEY,9"
                    Case "ScannerButton17" : str2 = "KEY,E"
                    Case "ScannerButton18" : str2 = "KEY,S"
                    Case "ScannerButton19" : str2 = "KEY,H"
                End Select
                ' Hold picks the trailing field: ScannerButton4 gives KEY,M,P on a click and
                ' KEY,M,L on a hold. vp is neither read nor changed in this branch.
                If str2 <> String.Empty Then
                    If Hold = False Then
                        str2 = $"{str2},P"
                    Else
                        str2 = $"{str2},L"
                    End If
                End If
            ' Here ScannerButton2 is a latching function key. Its on/off state lives in vp and is
            ' mirrored onto the front panel's ScannerButton2 through MouseDown1, and Hold does not
            ' affect the toggling. Among the knobs, only ScannerKnob3 is mapped.
            Case RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT
                Select Case str1
                    Case "ScannerKnob3" : str2 = "KEY,^"
                    ' If the function key is latched, it is released first. vp and the panel state
                    ' are cleared, and a release and a press of F, joined by carriage returns, are
                    ' placed ahead of the normal F command. With the final suffix, a click while
                    ' latched returns KEY,F,R, CR, KEY,F,P, CR, KEY,F,P.
                    Case "ScannerButton1"
                        If vp Then
                            vp = False
                            VirtualScanner1.FrontPanel_DMA1.ScannerButton2.MouseDown1 = False
                            str2 = "KEY,F,R" & Chr(13) & "KEY,F,P" & Chr(13)
                        End If
                        ' Appended rather than assigned so the release prefix built just above is
                        ' kept. When nothing is latched this alone gives KEY,F, and the suffix
                        ' step turns it into KEY,F,P or KEY,F,L.
                        str2 &= "KEY,F"
                    Case "ScannerButton2"
                        ' The first press latches: vp and MouseDown1 become True and KEY,F,H is
                        ' produced, which the suffix step below passes through unchanged.
                        If vp = False Then
                            vp = True
                            VirtualScanner1.FrontPanel_DMA1.ScannerButton2.MouseDown1 = True
                            str2 = "KEY,F,H"
                        ElseIf vp = True Then
                            vp = False
                            VirtualScanner1.FrontPanel_DMA1.ScannerButton2.MouseDown1 = False
                            str2 = "KEY,F,R" & Chr(13) & "KEY,F"
                        End If
                    Case "ScannerButton3" : str2 = "KEY,M"
                    Case "ScannerButton4" : str2 = "KEY,L"
                    Case "ScannerButton5" : str2 = "KEY,P"
                    Case "ScannerButton6" : str2 = "KEY,1"
                    Case "ScannerButton7" : str2 = "KEY,4"
                    Case "ScannerButton8" : str2 = "KEY,7"
                    Case "ScannerButton9" : str2 = "KEY,."
                    Case "ScannerButton10" : str2 = "KEY,2"
                    Case "ScannerButton11" : str2 = "KEY,5"
                    Case "ScannerButton12" : str2 = "KEY,8"
                    Case "ScannerButton13" : str2 = "KEY,0"
                    Case "ScannerButton14" : str2 = "KEY,3"
                    Case "ScannerButton15" : str2 = "KEY,6"
                    Case "ScannerButton16" : str2 = "KEY,9"
                    Case "ScannerButton17" : str2 = "KEY,E"
                    Case "ScannerButton18" : str2 = "KEY,S"
                    Case "ScannerButton19" : str2 = "KEY,H"
                End Select
                ' Adds ,P or ,L to everything except the latch text, so KEY,F,H is sent exactly as
                ' built.
                If str2 <> String.Empty AndAlso str2 <> "KEY,F,H" AndAlso str2 <> "KEY,F,R" Then
                    If Hold = False Then
                        str2 = $"{str2},P"
                    Else
                        str2 = $"{str2},L"
                    End If
                End If
            ' Maps all three knobs and 21 buttons. The suffix rule matches the other comma-form
            ' groups, and vp is not used.
            Case RadioType.BCD536HP, RadioType.UBCD536PT
                Select Case str1
                    Case "ScannerKnob1" : str2 = "KEY,Q"
                    Case "ScannerKnob2" : str2 = "KEY,V"
                    Case "ScannerKnob3" : str2 = "KEY,F"

                    Case "ScannerButton1" : str2 = "KEY,Z"
                    Case "ScannerButton2" : str2 = "KEY,T"
                    Case "ScannerButton3" : str2 = "KEY,R"
                    Case "ScannerButton4" : str2 = "KEY,M"
                    Case "ScannerButton5" : str2 = "KEY,1"
                    Case "ScannerButton6" : str2 = "KEY,4"
                    Case "ScannerButton7" : str2 = "KEY,7"
                    Case "ScannerButton8" : str2 = "KEY,."
                    Case "ScannerButton9" : str2 = "KEY,2"
                    Case "ScannerButton10" : str2 = "KEY,5"
                    Case "ScannerButton11" : str2 = "KEY,8"
                    Case "ScannerButton12" : str2 = "KEY,0"
                    Case "ScannerButton13" : str2 = "KEY,3"
                    Case "ScannerButton14" : str2 = "KEY,6"
                    Case "ScannerButton15" : str2 = "KEY,9"
                    Case "ScannerButton16" : str2 = "KEY,E"
                    Case "ScannerButton17" : str2 = "KEY,L"
                    Case "ScannerButton18" : str2 = "KEY,Y"
                    Case "ScannerButton19" : str2 = "KEY,A"
                    Case "ScannerButton20" : str2 = "KEY,B"
                    Case "ScannerButton21" : str2 = "KEY,C"
                End Select
                If str2 <> String.Empty Then
                    If Hold = False Then
                        str2 = $"{str2},P"
                    Else
                        str2 = $"{str2},L"
                    End If
                End If
            ' Only ScannerKnob3 is mapped here, so ScannerKnob1 and ScannerKnob2 return an empty
            ' string for these models even when no lockout applies.
            Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT
                Select Case str1
                    Case "ScannerKnob3" : str2 = "KEY,^"

                    Case "ScannerButton1" : str2 = "KEY,A"
                    Case "ScannerButton2" : str2 = "KEY,B"
                    Case "ScannerButton3" : str2 = "KEY,C"
                    Case "ScannerButton4" : str2 = "KEY,1"
                    Case "ScannerButton5" : str2 = "KEY,2"
                    Case "ScannerButton6" : str2 = "KEY,3"
                    Case "ScannerButton7" : str2 = "KEY,4"
                    Case "ScannerButton8" : str2 = "KEY,5"
                    Case "ScannerButton9" : str2 = "KEY,6"
                    Case "ScannerButton10" : str2 = "KEY,7"
                    Case "ScannerButton11" : str2 = "KEY,8"
                    Case "ScannerButton12" : str2 = "KEY,9"
                    Case "ScannerButton13" : str2 = "KEY,."
                    Case "ScannerButton14" : str2 = "KEY,0"
                    Case "ScannerButton15" : str2 = "KEY,E"
                    Case "ScannerButton16" : str2 = "KEY,L"
                    Case "ScannerButton17" : str2 = "KEY,Y"
                    Case "ScannerButton18" : str2 = "KEY,Z"
                    Case "ScannerButton19" : str2 = "KEY,V"
                    Case "ScannerButton20" : str2 = "KEY,F"
                    Case "ScannerButton21" : str2 = "KEY,M"
                End Select
                If str2 <> String.Empty Then
                    If Hold = False Then
                        str2 = $"{str2},P"
                    Else
                        str2 = $"{str2},L"
                    End If
                End If
            ' There are no knob entries, so every knob name returns empty for these models.
            ' ScannerButton1 and ScannerButton19 produce the same command, as do ScannerButton2
            ' and ScannerButton18.
            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                Select Case str1
                    Case "ScannerButton1" : str2 = "KEY,H"
                    Case "ScannerButton2" : str2 = "KEY,S"
                    Case "ScannerButton3" : str2 = "KEY,R"
                    Case "ScannerButton4" : str2 = "KEY,L"
                    Case "ScannerButton5" : str2 = "KEY,P"
                    Case "ScannerButton6" : str2 = "KEY,1"
                    Case "ScannerButton7" : str2 = "KEY,4"
                    Case "ScannerButton8" : str2 = "KEY,7"
                    Case "ScannerButton9" : str2 = "KEY,E"
                    Case "ScannerButton10" : str2 = "KEY,2"
                    Case "ScannerButton11" : str2 = "KEY,5"
                    Case "ScannerButton12" : str2 = "KEY,8"
                    Case "ScannerButton13" : str2 = "KEY,0"
                    Case "ScannerButton14" : str2 = "KEY,3"
                    Case "ScannerButton15" : str2 = "KEY,6"
                    Case "ScannerButton16" : str2 = "KEY,9"
                    Case "ScannerButton17" : str2 = "KEY,."
                    Case "ScannerButton18" : str2 = "KEY,S"
                    Case "ScannerButton19" : str2 = "KEY,H"
                    Case "ScannerButton20" : str2 = "KEY,F"
                End Select
                ' Click or hold picks the last field; for example, ScannerButton13 held returns
                ' KEY,0,L.
                If str2 <> String.Empty Then
                    If Hold = False Then
                        str2 = $"{str2},P"
                    Else
                        str2 = $"{str2},L"
                    End If
                End If
            ' Same layout as the previous group except for a few entries, among them buttons 3, 4,
            ' 9 and 17. Buttons 1 and 19 share one command here too, as do buttons 2 and 18.
            Case RadioType.BCD160DN, RadioType.UBCD160DN
                Select Case str1
                    Case "ScannerButton1" : str2 = "KEY,H"
                    Case "ScannerButton2" : str2 = "KEY,S"
                    Case "ScannerButton3" : str2 = "KEY,L"
                    Case "ScannerButton4" : str2 = "KEY,M"
                    Case "ScannerButton5" : str2 = "KEY,P"
                    Case "ScannerButton6" : str2 = "KEY,1"
                    Case "ScannerButton7" : str2 = "KEY,4"
                    Case "ScannerButton8" : str2 = "KEY,7"
                    Case "ScannerButton9" : str2 = "KEY,."
                    Case "ScannerButton10" : str2 = "KEY,2"
                    Case "ScannerButton11" : str2 = "KEY,5"
                    Case "ScannerButton12" : str2 = "KEY,8"
                    Case "ScannerButton13" : str2 = "KEY,0"
                    Case "ScannerButton14" : str2 = "KEY,3"
                    Case "ScannerButton15" : str2 = "KEY,6"
                    Case "ScannerButton16" : str2 = "KEY,9"
                    Case "ScannerButton17" : str2 = "KEY,E"
                    Case "ScannerButton18" : str2 = "KEY,S"
                    Case "ScannerButton19" : str2 = "KEY,H"
                    Case "ScannerButton20" : str2 = "KEY,F"
                End Select
                ' Applies the same ,P or ,L rule; for example, ScannerButton3 clicked returns
                ' KEY,L,P.
                If str2 <> String.Empty Then
                    If Hold = False Then
                        str2 = $"{str2},P"
                    Else
                        str2 = $"{str2},L"
                    End If
                End If
        End Select
        ' For the BR330T group this may hold several commands separated by carriage returns.
        ' Otherwise it is a single command or an empty string.
        Return str2
    End Function

End Module
