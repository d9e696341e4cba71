Option Compare Text

Partial Class DynamicRadiowide_A
    Inherits System.Windows.Forms.UserControl

    Private Sub RS_DLRW()

        Dim BC_Data As String = String.Empty
        Dim BC_Data2 As String = String.Empty
        Dim cnt As Integer
        Select Case _RadioType
            Case RadioType.BC250D
                '############ Read All Channels Mode Data ######################
                cnt = 0

                Do
                    BC_Data = fMain.TxrxSerialPortDLULModes("MU" & vbCr _
                                                              & "LT" & vbCr _
                                                              & "LM" & vbCr _
                                                              & "BP" & vbCr _
                                                              & "EL" & vbCr _
                                                              & "VR" & vbCr _
                                                              & "SI" & vbCr _
                                                              & "FP" & vbCr _
                                                              & "FP 01" & vbCr _
                                                              & "FP 02" & vbCr _
                                                              & "FP 03" & vbCr _
                                                              & "FP 04" & vbCr _
                                                              & "FP 05" & vbCr _
                                                              & "FP 06" & vbCr _
                                                              & "FP 07" & vbCr _
                                                              & "FP 08" & vbCr _
                                                              & "FP 09" & vbCr _
                                                              & "FP 10" & vbCr _
                                                              & "FP 11" & vbCr _
                                                              & "FP 12" & vbCr _
                                                              & "FP 13" & vbCr _
                                                              & "FP 14" & vbCr _
                                                              & "FP 15" & vbCr)
                    cnt += 1
                    If cnt = 3 Then Exit Do
                Loop Until Common_PS_RF.CountChar(BC_Data, vbCr) = 22

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 22) Then Exit Sub
                cnt = 0

                Do
                    BC_Data2 = fMain.TxrxSerialPortDLULModes("SB" & vbCr _
                                                             & "CB" & vbCr _
                                                             & "AP" & vbCr)
                    cnt += 1
                    If cnt = 3 Then Exit Do
                Loop Until Common_PS_RF.CountChar(BC_Data2, vbCr) = 2


                If (BC_Data2.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data2, vbCr) = 2) Then Exit Sub
                BC_Data = BC_Data & vbCr & BC_Data2

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 25) Then Exit Sub

                Dim cmd_start As Integer
                Dim cmd_end As Integer
                Dim Scratchpad_Data1 As String
                Dim Scratchpad_Data2 As String = String.Empty
                Dim Scratchpad_Data3 As String = String.Empty
                cmd_start = InStr(BC_Data, "SB", CompareMethod.Text)
                If cmd_start > 0 Then
                    cmd_end = InStr(cmd_start, BC_Data, vbCr, CompareMethod.Text)

                    Scratchpad_Data1 = Mid(BC_Data, cmd_start, cmd_end - cmd_start)
                Else
                    Scratchpad_Data1 = String.Empty
                End If
                If (Mid(Scratchpad_Data1, 1, 3) = "SB ") Then
                    For i = 65 To 74
                        Scratchpad_Data3 = fMain.TxrxSerialPortDLULModes("SB " & Chr(i) & vbCr)
                        Threading.Thread.Sleep(300)
                        If (Mid(Scratchpad_Data3, 1, 3) = "SB ") Then
                            Scratchpad_Data2 = Scratchpad_Data2 & vbCr & Scratchpad_Data3 & " " & fMain.TxrxSerialPortDLULModes("IS" & vbCr)
                        End If
                    Next
                    Call fMain.TxrxSerialPortDLULModes(Scratchpad_Data1 & vbCr)
                End If

                If Common_PS_RF.CountChar(Scratchpad_Data2, vbCr) = 10 Then
                    BC_Data = BC_Data & Scratchpad_Data2
                Else
                    BC_Data = BC_Data & vbCr & vbCr & vbCr & vbCr _
                                      & vbCr & vbCr & vbCr & vbCr _
                                      & vbCr & vbCr
                End If

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 35) Then Exit Sub

                'Attribute Select Data A
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 3" & vbCr _
                                                             & "KEY02 5" & vbCr _
                                                             & "LCD" & vbCr)
                'Attribute Select Data B
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 7" & vbCr _
                                                             & "LCD" & vbCr)
                'Attribute Select Data C
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 8" & vbCr _
                                                             & "LCD" & vbCr)

                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY11" & vbCr _
                                                             & "KEY11" & vbCr)
            Case RadioType.BC296D
                '############ Read All Channels Mode Data ######################
                BC_Data2 = String.Empty
                cnt = 0

                Do
                    BC_Data = fMain.TxrxSerialPortDLULModes("MU" & vbCr _
                                                              & "LT" & vbCr _
                                                              & "LM" & vbCr _
                                                              & "BP" & vbCr _
                                                              & "EL" & vbCr _
                                                              & "VR" & vbCr _
                                                              & "SI" & vbCr _
                                                              & "FP" & vbCr _
                                                              & "FP 01" & vbCr _
                                                              & "FP 02" & vbCr _
                                                              & "FP 03" & vbCr _
                                                              & "FP 04" & vbCr _
                                                              & "FP 05" & vbCr _
                                                              & "FP 06" & vbCr _
                                                              & "FP 07" & vbCr _
                                                              & "FP 08" & vbCr _
                                                              & "FP 09" & vbCr _
                                                              & "FP 10" & vbCr _
                                                              & "FP 11" & vbCr _
                                                              & "FP 12" & vbCr _
                                                              & "FP 13" & vbCr _
                                                              & "FP 14" & vbCr _
                                                              & "FP 15" & vbCr)
                    cnt += 1
                    If cnt = 3 Then Exit Do
                Loop Until Common_PS_RF.CountChar(BC_Data, vbCr) = 22

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 22) Then Exit Sub
                cnt = 0

                Do
                    BC_Data2 = fMain.TxrxSerialPortDLULModes("SB" & vbCr _
                                                             & "CB" & vbCr _
                                                             & "AP" & vbCr)
                    cnt += 1
                    If cnt = 3 Then Exit Do
                Loop Until Common_PS_RF.CountChar(BC_Data2, vbCr) = 2

                If (BC_Data2.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data2, vbCr) = 2) Then Exit Sub
                BC_Data = BC_Data & vbCr & BC_Data2

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 25) Then Exit Sub

                Dim cmd_start As Integer
                Dim cmd_end As Integer
                Dim Scratchpad_Data1 As String
                Dim Scratchpad_Data2 As String = String.Empty
                Dim Scratchpad_Data3 As String = String.Empty
                cmd_start = InStr(BC_Data, "SB", CompareMethod.Text)
                If cmd_start > 0 Then
                    cmd_end = InStr(cmd_start, BC_Data, vbCr, CompareMethod.Text)

                    Scratchpad_Data1 = Mid(BC_Data, cmd_start, cmd_end - cmd_start)
                Else
                    Scratchpad_Data1 = String.Empty
                End If
                If (Mid(Scratchpad_Data1, 1, 3) = "SB ") Then
                    For i = 65 To 74
                        Scratchpad_Data3 = fMain.TxrxSerialPortDLULModes("SB " & Chr(i) & vbCr)
                        Threading.Thread.Sleep(300)
                        If (Mid(Scratchpad_Data3, 1, 3) = "SB ") Then
                            Scratchpad_Data2 = Scratchpad_Data2 & vbCr & Scratchpad_Data3 & " " & fMain.TxrxSerialPortDLULModes("IS" & vbCr)
                        End If
                    Next
                    Call fMain.TxrxSerialPortDLULModes(Scratchpad_Data1 & vbCr)
                End If

                If Common_PS_RF.CountChar(Scratchpad_Data2, vbCr) = 10 Then
                    BC_Data = BC_Data & Scratchpad_Data2
                Else
                    BC_Data = BC_Data & vbCr & vbCr & vbCr & vbCr _
                                      & vbCr & vbCr & vbCr & vbCr _
                                      & vbCr & vbCr
                End If

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 35) Then Exit Sub

                'Attribute Select Data A
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 3" & vbCr _
                                                             & "KEY02 5" & vbCr _
                                                             & "LCD" & vbCr)
                'Attribute Select Data B
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 7" & vbCr _
                                                             & "LCD" & vbCr)
                'Attribute Select Data C
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 8" & vbCr _
                                                             & "LCD" & vbCr)

                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY11" & vbCr _
                                                             & "KEY02 1" & vbCr _
                                                             & "LCD" & vbCr)

                BC_Data2 = GetRadioData(BC_Data, "SERVICE OPTION", 3)
                If (BC_Data2.Trim = String.Empty) Then Exit Sub
                BC_Data = BC_Data & RS_GoMenuSearch_A(BC_Data2)

                'Audio Option 5
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr _
                                                             & "KEY02 1" & vbCr _
                                                             & "LCD" & vbCr)
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 3" & vbCr _
                                                             & "LCD" & vbCr)
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 4" & vbCr _
                                                             & "LCD" & vbCr)
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 5" & vbCr _
                                                             & "LCD" & vbCr)

                BC_Data2 = GetRadioData(BC_Data, "TONE DATA", 3)
                If (BC_Data2.Trim = String.Empty) Then Exit Sub
                If BC_Data2 = "CTCSS" OrElse BC_Data2 = "DCS" Then
                    BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr _
                                                              & "LCD" & vbCr _
                                                              & "KEY11" & vbCr)
                End If


                'Audio Option 6
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY02 6" & vbCr _
                                                             & "LCD" & vbCr)
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY02 1" & vbCr _
                                                                         & "KEY02 2" & vbCr _
                                                                         & "LCD" & vbCr)

                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                             & "KEY11" & vbCr _
                                                             & "KEY11" & vbCr _
                                                             & "KEY11" & vbCr)

            Case RadioType.BC780XLT
                '############ Read All Channels Mode Data ######################

                BC_Data2 = String.Empty
                cnt = 0

                Do
                    BC_Data = fMain.TxrxSerialPortDLULModes("MU" & vbCr _
                                                              & "LT" & vbCr _
                                                              & "LM" & vbCr _
                                                              & "BP" & vbCr _
                                                              & "EL" & vbCr _
                                                              & "VR" & vbCr _
                                                              & "SI" & vbCr _
                                                              & "FP" & vbCr _
                                                              & "FP 01" & vbCr _
                                                              & "FP 02" & vbCr _
                                                              & "FP 03" & vbCr _
                                                              & "FP 04" & vbCr _
                                                              & "FP 05" & vbCr _
                                                              & "FP 06" & vbCr _
                                                              & "FP 07" & vbCr _
                                                              & "FP 08" & vbCr _
                                                              & "FP 09" & vbCr _
                                                              & "FP 10" & vbCr _
                                                              & "FP 11" & vbCr _
                                                              & "FP 12" & vbCr _
                                                              & "FP 13" & vbCr _
                                                              & "FP 14" & vbCr _
                                                              & "FP 15" & vbCr)
                    cnt += 1
                    If cnt = 3 Then Exit Do
                Loop Until Common_PS_RF.CountChar(BC_Data, vbCr) = 22

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 22) Then Exit Sub
                cnt = 0

                Do
                    BC_Data2 = fMain.TxrxSerialPortDLULModes("SB" & vbCr _
                                                             & "CB" & vbCr)
                    cnt += 1
                    If cnt = 3 Then Exit Do
                Loop Until Common_PS_RF.CountChar(BC_Data2, vbCr) = 1

                If (BC_Data2.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data2, vbCr) = 1) Then Exit Sub
                BC_Data = BC_Data & vbCr & BC_Data2

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 24) Then Exit Sub

                Dim cmd_start As Integer
                Dim cmd_end As Integer
                Dim Scratchpad_Data1 As String
                Dim Scratchpad_Data2 As String = String.Empty
                Dim Scratchpad_Data3 As String = String.Empty
                cmd_start = InStr(BC_Data, "SB", CompareMethod.Text)
                If cmd_start > 0 Then
                    cmd_end = InStr(cmd_start, BC_Data, vbCr, CompareMethod.Text)

                    Scratchpad_Data1 = Mid(BC_Data, cmd_start, cmd_end - cmd_start)
                Else
                    Scratchpad_Data1 = String.Empty
                End If
                If (Mid(Scratchpad_Data1, 1, 3) = "SB ") Then
                    For i = 65 To 74
                        Scratchpad_Data3 = fMain.TxrxSerialPortDLULModes("SB " & Chr(i) & vbCr)
                        Threading.Thread.Sleep(300)
                        If (Mid(Scratchpad_Data3, 1, 3) = "SB ") Then
                            Scratchpad_Data2 = Scratchpad_Data2 & vbCr & Scratchpad_Data3 & " " & fMain.TxrxSerialPortDLULModes("IS" & vbCr)
                        End If
                    Next
                    Call fMain.TxrxSerialPortDLULModes(Scratchpad_Data1 & vbCr)
                End If

                If Common_PS_RF.CountChar(Scratchpad_Data2, vbCr) = 10 Then
                    BC_Data = BC_Data & Scratchpad_Data2
                Else
                    BC_Data = BC_Data & vbCr & vbCr & vbCr & vbCr _
                                      & vbCr & vbCr & vbCr & vbCr _
                                      & vbCr & vbCr
                End If

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 34) Then Exit Sub

                'Attribute Select Data A, B, C
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 1" & vbCr _
                                                                         & "KEY02 5" & vbCr _
                                                                         & "LCD LINE2" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY02 8" & vbCr _
                                                                         & "LCD LINE1" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY02 9" & vbCr _
                                                                         & "LCD LINE1" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY02 4" & vbCr _
                                                                         & "KEY02 2" & vbCr _
                                                                         & "LCD LINE1" & vbCr)
                'Audio Option 3, 4, 5
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 3" & vbCr _
                                                                         & "LCD LINE1" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY02 4" & vbCr _
                                                                         & "LCD LINE1" & vbCr _
                                                                         & "LCD CTC" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY02 5" & vbCr _
                                                                         & "LCD LINE1" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "WA" & vbCr)
            Case RadioType.BC785D, RadioType.BC796D

                '############ Read All Channels Mode Data ######################

                cnt = 0

                Do
                    BC_Data = fMain.TxrxSerialPortDLULModes("MU" & vbCr _
                                                              & "LT" & vbCr _
                                                              & "LM" & vbCr _
                                                              & "BP" & vbCr _
                                                              & "EL" & vbCr _
                                                              & "VR" & vbCr _
                                                              & "SI" & vbCr _
                                                              & "FP" & vbCr _
                                                              & "FP 01" & vbCr _
                                                              & "FP 02" & vbCr _
                                                              & "FP 03" & vbCr _
                                                              & "FP 04" & vbCr _
                                                              & "FP 05" & vbCr _
                                                              & "FP 06" & vbCr _
                                                              & "FP 07" & vbCr _
                                                              & "FP 08" & vbCr _
                                                              & "FP 09" & vbCr _
                                                              & "FP 10" & vbCr _
                                                              & "FP 11" & vbCr _
                                                              & "FP 12" & vbCr _
                                                              & "FP 13" & vbCr _
                                                              & "FP 14" & vbCr _
                                                              & "FP 15" & vbCr)
                    cnt += 1
                    If cnt = 3 Then Exit Do
                Loop Until Common_PS_RF.CountChar(BC_Data, vbCr) = 22

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 22) Then Exit Sub
                cnt = 0

                Do
                    BC_Data2 = fMain.TxrxSerialPortDLULModes("SB" & vbCr _
                                                             & "CB" & vbCr _
                                                             & "AP" & vbCr)
                    cnt += 1
                    If cnt = 3 Then Exit Do
                Loop Until Common_PS_RF.CountChar(BC_Data2, vbCr) = 2

                If (BC_Data2.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data2, vbCr) = 2) Then Exit Sub
                BC_Data = BC_Data & vbCr & BC_Data2

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 25) Then Exit Sub

                Dim cmd_start As Integer
                Dim cmd_end As Integer
                Dim Scratchpad_Data1 As String
                Dim Scratchpad_Data2 As String = String.Empty
                Dim Scratchpad_Data3 As String = String.Empty
                cmd_start = InStr(BC_Data, "SB", CompareMethod.Text)
                If cmd_start > 0 Then
                    cmd_end = InStr(cmd_start, BC_Data, vbCr, CompareMethod.Text)

                    Scratchpad_Data1 = Mid(BC_Data, cmd_start, cmd_end - cmd_start)
                Else
                    Scratchpad_Data1 = String.Empty
                End If
                If (Mid(Scratchpad_Data1, 1, 3) = "SB ") Then
                    For i = 65 To 74
                        Scratchpad_Data3 = fMain.TxrxSerialPortDLULModes("SB " & Chr(i) & vbCr)
                        Threading.Thread.Sleep(300)
                        If (Mid(Scratchpad_Data3, 1, 3) = "SB ") Then
                            Scratchpad_Data2 = Scratchpad_Data2 & vbCr & Scratchpad_Data3 & " " & fMain.TxrxSerialPortDLULModes("IS" & vbCr)
                        End If
                    Next
                    Call fMain.TxrxSerialPortDLULModes(Scratchpad_Data1 & vbCr)
                End If

                If Common_PS_RF.CountChar(Scratchpad_Data2, vbCr) = 10 Then
                    BC_Data = BC_Data & Scratchpad_Data2
                Else
                    BC_Data = BC_Data & vbCr & vbCr & vbCr & vbCr _
                                      & vbCr & vbCr & vbCr & vbCr _
                                      & vbCr & vbCr
                End If

                If (BC_Data.Trim = String.Empty) Then Exit Sub
                If Not (Common_PS_RF.CountChar(BC_Data, vbCr) = 35) Then Exit Sub

                'Attribute Select Data A
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 3" & vbCr _
                                                                         & "KEY02 5" & vbCr _
                                                                         & "LCD" & vbCr)
                'Attribute Select Data B
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 7" & vbCr _
                                                                         & "LCD" & vbCr)
                'Attribute Select Data C
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 8" & vbCr _
                                                                         & "LCD" & vbCr)

                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY02 1" & vbCr _
                                                                         & "KEY02 1" & vbCr _
                                                                         & "KEY02 2" & vbCr _
                                                                         & "LCD" & vbCr)

                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "LCD" & vbCr)

                BC_Data2 = GetRadioData(BC_Data, "SERVICE OPTION", 3)

                If (BC_Data2.Trim = String.Empty) Then Exit Sub
                BC_Data = BC_Data & RS_GoMenuSearch_A(BC_Data2)

                'Audio Option 5
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr _
                                                                         & "KEY02 1" & vbCr _
                                                                         & "LCD" & vbCr)
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 3" & vbCr _
                                                                         & "LCD" & vbCr)
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 4" & vbCr _
                                                                         & "LCD" & vbCr)
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 6" & vbCr _
                                                                         & "LCD" & vbCr)
                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY02 5" & vbCr _
                                                                         & "LCD" & vbCr)

                BC_Data2 = GetRadioData(BC_Data, "TONE DATA", 3)
                If (BC_Data2.Trim = String.Empty) Then Exit Sub
                If BC_Data2 = "CTCSS" OrElse BC_Data2 = "DCS" Then
                    BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY04" & vbCr _
                                                              & "LCD" & vbCr _
                                                              & "KEY11" & vbCr)
                End If

                BC_Data = BC_Data & vbCr & fMain.TxrxSerialPortDLULModes("KEY11" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY11" & vbCr _
                                                                         & "KEY11" & vbCr)

        End Select
        Application.DoEvents()

        Call RS_ProcessDLRW(BC_Data)
    End Sub

End Class
