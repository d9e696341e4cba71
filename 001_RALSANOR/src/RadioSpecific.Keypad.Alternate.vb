' Turns the name of an on-screen scanner control and a hold flag into the keypad command text for
' the radio model in _RadioType. Each branch of the outer Select covers a group of models. The
' first three groups send numbered KEYnn codes and add H when held. The others send
' comma-separated KEY,x codes and add ,P when Hold is false or ,L when it is true. The
' module-level vp flag carries state from one call to the next, so the result depends on earlier
' calls as well as on the arguments.
Option Compare Text

Partial Module RadioSpecific
    ''' <summary>
    ''' str1 is matched against control names such as ScannerButton7 or ScannerKnob3, and Hold
    ''' chooses between the press form and the hold form of the command. The caller gets back the
    ''' command text.
    ''' </summary>
    Public Function RS_Keypad(str1 As String, Hold As Boolean) As String

        ' s stays empty when _RadioType is not one of the listed models.
        Dim s As String = String.Empty

        ' The same control name maps to different keys on different models. For example,
        ' ScannerButton1 gives KEY07 on a BC250D, KEY00 on a BC780XLT and KEY01 on a BC785D.
        Select Case _RadioType
            Case Is = RadioType.BC250D, RadioType.BC296D
                ' If vp is set from an earlier hold and this call is not a hold, vp is cleared and
                ' nothing is returned. Otherwise vp records Hold. Tracing ScannerButton1 with Hold
                ' True, then False, then False gives "KEY07H", then "", then "KEY07". The check
                ' runs before str1 is matched, so vp changes even when the name is unknown.
                If Not Hold AndAlso vp Then vp = False : Return String.Empty Else vp = Hold
                ' Option Compare Text makes these name matches ignore case. Each Case is an exact
                ' equality test, so ScannerButton1 never catches ScannerButton10.
                Select Case str1
                    Case Is = "ScannerButton1" : s = "KEY07"
                    Case Is = "ScannerButton2" : s = "KEY11"
                    Case Is = "ScannerButton3" : s = "KEY06"
                    Case Is = "ScannerButton4" : s = "KEY08"
                    Case Is = "ScannerButton5" : s = "KEY01"
                    ' Digit keys on these models share the KEY02 code followed by a space and the
                    ' digit.
                    Case Is = "ScannerButton6" : s = "KEY02 1"
                    Case Is = "ScannerButton7" : s = "KEY02 4"
                    Case Is = "ScannerButton8" : s = "KEY02 7"
                    Case Is = "ScannerButton9" : s = "KEY03"
                    Case Is = "ScannerButton10" : s = "KEY10"
                    Case Is = "ScannerButton11" : s = "KEY02 2"
                    Case Is = "ScannerButton12" : s = "KEY02 5"
                    Case Is = "ScannerButton13" : s = "KEY02 8"
                    Case Is = "ScannerButton14" : s = "KEY02 0"
                    Case Is = "ScannerButton15" : s = "KEY09"
                    Case Is = "ScannerButton16" : s = "KEY02 3"
                    Case Is = "ScannerButton17" : s = "KEY02 6"
                    Case Is = "ScannerButton18" : s = "KEY02 9"
                    Case Is = "ScannerButton19" : s = "KEY04"
                    Case Is = "ScannerButton20" : s = "KEY00"
                    Case Is = "ScannerButton21" : s = "KEY13"
                    Case Is = "ScannerButton22" : s = "KEY05"
                    Case Is = "ScannerButton23" : s = "KEY12"
                End Select
                ' Only a matched key gets the H suffix, so an unknown name returns empty. A held
                ' digit becomes, for example, "KEY02 1H".
                If s <> String.Empty AndAlso Hold Then s &= "H"
            Case Is = RadioType.BC780XLT
                ' This is the same vp gate as the first group. vp is shared by every model, so a
                ' hold left open under one model still affects the first call after the model
                ' changes.
                If Not Hold AndAlso vp Then vp = False : Return String.Empty Else vp = Hold
                Select Case str1
                    Case Is = "ScannerButton1" : s = "KEY00"
                    Case Is = "ScannerButton2" : s = "KEY01"
                    Case Is = "ScannerButton3" : s = "KEY13"
                    Case Is = "ScannerButton4" : s = "KEY11"
                    Case Is = "ScannerButton5" : s = "KEY07"
                    Case Is = "ScannerButton6" : s = "KEY09"
                    Case Is = "ScannerButton7" : s = "KEY08"
                    Case Is = "ScannerButton8" : s = "KEY12"
                    Case Is = "ScannerButton9" : s = "KEY02 1"
                    Case Is = "ScannerButton10" : s = "KEY02 4"
                    Case Is = "ScannerButton11" : s = "KEY02 7"
                    Case Is = "ScannerButton12" : s = "KEY03"
                    Case Is = "ScannerButton13" : s = "KEY06"
                    Case Is = "ScannerButton14" : s = "KEY02 2"
                    Case Is = "ScannerButton15" : s = "KEY02 5"
                    Case Is = "ScannerButton16" : s = "KEY02 8"
                    Case Is = "ScannerButton17" : s = "KEY02 0"
                    Case Is = "ScannerButton18" : s = "KEY05"
                    Case Is = "ScannerButton19" : s = "KEY02 3"
                    Case Is = "ScannerButton20" : s = "KEY02 6"
                    Case Is = "ScannerButton21" : s = "KEY02 9"
                    Case Is = "ScannerButton22" : s = "KEY04"
                    Case Is = "ScannerButton23" : s = "KEY10"
                End Select
                If s <> String.Empty AndAlso Hold Then s &= "H"
            Case Is = RadioType.BC785D, RadioType.BC796D
                ' This is the same vp gate again, so a release that follows a hold returns empty
                ' here too.
                If Not Hold AndAlso vp Then vp = False : Return String.Empty Else vp = Hold
                Select Case str1
                    Case Is = "ScannerButton1" : s = "KEY01"
                    Case Is = "ScannerButton2" : s = "KEY10"
                    Case Is = "ScannerButton3" : s = "KEY09"
                    Case Is = "ScannerButton4" : s = "KEY11"
                    Case Is = "ScannerButton5" : s = "KEY07"
                    Case Is = "ScannerButton6" : s = "KEY00"
                    Case Is = "ScannerButton7" : s = "KEY08"
                    Case Is = "ScannerButton8" : s = "KEY13"
                    Case Is = "ScannerButton9" : s = "KEY02 1"
                    Case Is = "ScannerButton10" : s = "KEY02 4"
                    Case Is = "ScannerButton11" : s = "KEY02 7"
                    Case Is = "ScannerButton12" : s = "KEY03"
                    Case Is = "ScannerButton13" : s = "KEY06"
                    Case Is = "ScannerButton14" : s = "KEY02 2"
                    Case Is = "ScannerButton15" : s = "KEY02 5"
                    Case Is = "ScannerButton16" : s = "KEY02 8"
                    Case Is = "ScannerButton17" : s = "KEY02 0"
                    Case Is = "ScannerButton18" : s = "KEY05"
                    Case Is = "ScannerButton19" : s = "KEY02 3"
                    Case Is = "ScannerButton20" : s = "KEY02 6"
                    Case Is = "ScannerButton21" : s = "KEY02 9"
                    Case Is = "ScannerButton22" : s = "KEY04"
                    Case Is = "ScannerButton23" : s = "KEY12"
                End Select
                If s <> String.Empty AndAlso Hold Then s &= "H"
            ' These models do not read or change vp. Each call depends only on str1 and Hold.
            Case Is = RadioType.BCT15, RadioType.BCT15X, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2,
                      RadioType.BCD260DN, RadioType.UBCD260DN
                Select Case str1
                    ' The three knob names are mapped only in some groups. In the other groups
                    ' they produce nothing.
                    Case Is = "ScannerKnob1" : s = "KEY,Q"
                    Case Is = "ScannerKnob2" : s = "KEY,V"
                    Case Is = "ScannerKnob3" : s = "KEY,F"
                    Case Is = "ScannerButton1" : s = "KEY,P"
                    Case Is = "ScannerButton2" : s = "KEY,W"
                    Case Is = "ScannerButton3" : s = "KEY,G"
                    Case Is = "ScannerButton4" : s = "KEY,M"
                    Case Is = "ScannerButton5" : s = "KEY,L"
                    Case Is = "ScannerButton6" : s = "KEY,1"
                    Case Is = "ScannerButton7" : s = "KEY,4"
                    Case Is = "ScannerButton8" : s = "KEY,7"
                    Case Is = "ScannerButton9" : s = "KEY,."
                    Case Is = "ScannerButton10" : s = "KEY,2"
                    Case Is = "ScannerButton11" : s = "KEY,5"
                    Case Is = "ScannerButton12" : s = "KEY,8"
                    Case Is = "ScannerButton13" : s = "KEY,0"
                    Case Is = "ScannerButton14" : s = "KEY,3"
                    Case Is = "ScannerButton15" : s = "KEY,6"
                    Case Is = "ScannerButton16" : s = "KEY,9"
                    Case Is = "ScannerButton17" : s = "KEY,E"
                    Case Is = "ScannerButton18" : s = "KEY,S"
                    Case Is = "ScannerButton19" : s = "KEY,H"
                End Select
                ' The Else pairs with the inner If, so a matched key gets ",P" when Hold is false
                ' and ",L" when it is true. For example, ScannerButton6 with Hold false gives
                ' "KEY,1,P".
                If s <> String.Empty Then If Not Hold Then s &= ",P" Else s &= ",L"
            ' For these models vp acts as a latch that ScannerButton2 toggles. It is not a copy of
            ' Hold. The front panel's ScannerButton2.MouseDown1 is set to match vp whenever vp
            ' changes.
            Case Is = RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2,
                      RadioType.BCD396T, RadioType.BCD396XT
                Select Case str1
                    ' Knob3 sends "KEY,^" here, while the BCT15 group sends "KEY,F" for the same
                    ' knob.
                    Case Is = "ScannerKnob3" : s = "KEY,^"
                    Case Is = "ScannerButton1"
                        ' When the ScannerButton2 latch is on, this clears it and puts a release
                        ' line and a press line for F ahead of the F command. With Hold false the
                        ' result is "KEY,F,R", "KEY,F,P" and "KEY,F,P" joined by carriage returns.
                        ' With the latch off it is just "KEY,F,P".
                        If vp Then vp = False : Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton2.MouseDown1 = False : s = "KEY,F,R" & vbCr & "KEY,F,P" & vbCr
                        s &= "KEY,F"
                    Case Is = "ScannerButton2"
                        If Not vp Then
                            vp = True : Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton2.MouseDown1 = True : s = "KEY,F,H"
                        ElseIf vp Then
                            vp = False : Main.VirtualScanner1.FrontPanel_DMA1.ScannerButton2.MouseDown1 = False : s = "KEY,F,R" & vbCr & "KEY,F"
                        End If
                    Case Is = "ScannerButton3" : s = "KEY,M"
                    Case Is = "ScannerButton4" : s = "KEY,L"
                    Case Is = "ScannerButton5" : s = "KEY,P"
                    Case Is = "ScannerButton6" : s = "KEY,1"
                    Case Is = "ScannerButton7" : s = "KEY,4"
                    Case Is = "ScannerButton8" : s = "KEY,7"
                    Case Is = "ScannerButton9" : s = "KEY,."
                    Case Is = "ScannerButton10" : s = "KEY,2"
                    Case Is = "ScannerButton11" : s = "KEY,5"
                    Case Is = "ScannerButton12" : s = "KEY,8"
                    Case Is = "ScannerButton13" : s = "KEY,0"
                    Case Is = "ScannerButton14" : s = "KEY,3"
                    Case Is = "ScannerButton15" : s = "KEY,6"
                    Case Is = "ScannerButton16" : s = "KEY,9"
                    Case Is = "ScannerButton17" : s = "KEY,E"
                    Case Is = "ScannerButton18" : s = "KEY,S"
                    Case Is = "ScannerButton19" : s = "KEY,H"
                End Select
                ' Strings that exactly equal "KEY,F,H" or "KEY,F,R" are sent as they are. Every
                ' other matched string gets ",P" or ",L" from Hold.
                If s <> String.Empty AndAlso s <> "KEY,F,H" AndAlso s <> "KEY,F,R" Then If Not Hold Then s &= ",P" Else s &= ",L"
            ' These models map ScannerButton1 to ScannerButton4 to letter keys and ScannerButton5
            ' onward to the number pad.
            Case Is = RadioType.BCD536HP, RadioType.UBCD536PT
                Select Case str1
                    Case Is = "ScannerKnob1" : s = "KEY,Q"
                    Case Is = "ScannerKnob2" : s = "KEY,V"
                    Case Is = "ScannerKnob3" : s = "KEY,F"
                    Case Is = "ScannerButton1" : s = "KEY,Z"
                    Case Is = "ScannerButton2" : s = "KEY,T"
                    Case Is = "ScannerButton3" : s = "KEY,R"
                    Case Is = "ScannerButton4" : s = "KEY,M"
                    Case Is = "ScannerButton5" : s = "KEY,1"
                    Case Is = "ScannerButton6" : s = "KEY,4"
                    Case Is = "ScannerButton7" : s = "KEY,7"
                    Case Is = "ScannerButton8" : s = "KEY,."
                    Case Is = "ScannerButton9" : s = "KEY,2"
                    Case Is = "ScannerButton10" : s = "KEY,5"
                    Case Is = "ScannerButton11" : s = "KEY,8"
                    Case Is = "ScannerButton12" : s = "KEY,0"
                    Case Is = "ScannerButton13" : s = "KEY,3"
                    Case Is = "ScannerButton14" : s = "KEY,6"
                    Case Is = "ScannerButton15" : s = "KEY,9"
                    Case Is = "ScannerButton16" : s = "KEY,E"
                    Case Is = "ScannerButton17" : s = "KEY,L"
                    Case Is = "ScannerButton18" : s = "KEY,Y"
                    Case Is = "ScannerButton19" : s = "KEY,A"
                    Case Is = "ScannerButton20" : s = "KEY,B"
                    Case Is = "ScannerButton21" : s = "KEY,C"
                End Select
                ' This uses the same press or hold suffix rule as the BCT15 group, for example
                ' "KEY,Z,L" for a held ScannerButton1.
                If s <> String.Empty Then If Not Hold Then s &= ",P" Else s &= ",L"
            ' In this group the digits come in keypad order from ScannerButton4 ("KEY,1") to
            ' ScannerButton12 ("KEY,9"). The decimal point comes next and then 0.
            Case Is = RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E,
                      RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT
                Select Case str1
                    Case Is = "ScannerKnob3" : s = "KEY,^"
                    Case Is = "ScannerButton1" : s = "KEY,A"
                    Case Is = "ScannerButton2" : s = "KEY,B"
                    Case Is = "ScannerButton3" : s = "KEY,C"
                    Case Is = "ScannerButton4" : s = "KEY,1"
                    Case Is = "ScannerButton5" : s = "KEY,2"
                    Case Is = "ScannerButton6" : s = "KEY,3"
                    Case Is = "ScannerButton7" : s = "KEY,4"
                    Case Is = "ScannerButton8" : s = "KEY,5"
                    Case Is = "ScannerButton9" : s = "KEY,6"
                    Case Is = "ScannerButton10" : s = "KEY,7"
                    Case Is = "ScannerButton11" : s = "KEY,8"
                    Case Is = "ScannerButton12" : s = "KEY,9"
                    Case Is = "ScannerButton13" : s = "KEY,."
                    Case Is = "ScannerButton14" : s = "KEY,0"
                    Case Is = "ScannerButton15" : s = "KEY,E"
                    Case Is = "ScannerButton16" : s = "KEY,L"
                    Case Is = "ScannerButton17" : s = "KEY,Y"
                    Case Is = "ScannerButton18" : s = "KEY,Z"
                    Case Is = "ScannerButton19" : s = "KEY,V"
                    Case Is = "ScannerButton20" : s = "KEY,F"
                    Case Is = "ScannerButton21" : s = "KEY,M"
                End Select
                If s <> String.Empty Then If Not Hold Then s &= ",P" Else s &= ",L"
            ' Two names give the same key here: ScannerButton2 and ScannerButton18 both give
            ' "KEY,S", and ScannerButton1 and ScannerButton19 both give "KEY,H".
            Case Is = RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                Select Case str1
                    Case Is = "ScannerButton1" : s = "KEY,H"
                    Case Is = "ScannerButton2" : s = "KEY,S"
                    Case Is = "ScannerButton3" : s = "KEY,R"
                    ' ScannerButton9 and ScannerButton17 swap E and the decimal point compared
                    ' with the BCD160DN table below.
                    Case Is = "ScannerButton4" : s = "KEY,L"
                    Case Is = "ScannerButton5" : s = "KEY,P"
                    Case Is = "ScannerButton6" : s = "KEY,1"
                    Case Is = "ScannerButton7" : s = "KEY,4"
                    Case Is = "ScannerButton8" : s = "KEY,7"
                    Case Is = "ScannerButton9" : s = "KEY,E"
                    Case Is = "ScannerButton10" : s = "KEY,2"
                    Case Is = "ScannerButton11" : s = "KEY,5"
                    Case Is = "ScannerButton12" : s = "KEY,8"
                    Case Is = "ScannerButton13" : s = "KEY,0"
                    Case Is = "ScannerButton14" : s = "KEY,3"
                    Case Is = "ScannerButton15" : s = "KEY,6"
                    Case Is = "ScannerButton16" : s = "KEY,9"
                    Case Is = "ScannerButton17" : s = "KEY,."
                    Case Is = "ScannerButton18" : s = "KEY,S"
                    Case Is = "ScannerButton19" : s = "KEY,H"
                    Case Is = "ScannerButton20" : s = "KEY,F"
                End Select
                If s <> String.Empty Then If Not Hold Then s &= ",P" Else s &= ",L"
            ' Like the group above, ScannerButton1 and ScannerButton19 both give "KEY,H" and
            ' ScannerButton2 and ScannerButton18 both give "KEY,S". Buttons 3 and 4 give L and M.
            Case Is = RadioType.BCD160DN, RadioType.UBCD160DN
                Select Case str1
                    Case Is = "ScannerButton1" : s = "KEY,H"
                    Case Is = "ScannerButton2" : s = "KEY,S"
                    Case Is = "ScannerButton3" : s = "KEY,L"
                    Case Is = "ScannerButton4" : s = "KEY,M"
                    Case Is = "ScannerButton5" : s = "KEY,P"
                    Case Is = "ScannerButton6" : s = "KEY,1"
                    Case Is = "ScannerButton7" : s = "KEY,4"
                    Case Is = "ScannerButton8" : s = "KEY,7"
                    Case Is = "ScannerButton9" : s = "KEY,."
                    Case Is = "ScannerButton10" : s = "KEY,2"
                    Case Is = "ScannerButton11" : s = "KEY,5"
                    Case Is = "ScannerButton12" : s = "KEY,8"
                    Case Is = "ScannerButton13" : s = "KEY,0"
                    Case Is = "ScannerButton14" : s = "KEY,3"
                    Case Is = "ScannerButton15" : s = "KEY,6"
                    Case Is = "ScannerButton16" : s = "KEY,9"
                    Case Is = "ScannerButton17" : s = "KEY,E"
                    Case Is = "ScannerButton18" : s = "KEY,S"
                    Case Is = "ScannerButton19" : s = "KEY,H"
                    Case Is = "ScannerButton20" : s = "KEY,F"
                End Select
                ' This uses the same suffix rule as the other KEY,x groups.
                If s <> String.Empty Then If Not Hold Then s &= ",P" Else s &= ",L"
        End Select

        ' s is the command for the caller to send. It is empty after a suppressed release in the
        ' first three groups, or when the model is not listed.
        Return s

    End Function
End Module
