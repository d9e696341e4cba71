' Uploads the trunk list table to a connected scanner over the serial link and parses radio
' replies into the channel, scan, search and trunk list tables, with buttons that cancel an upload
' or close the dialog. ULTrunkList walks rows starting to ending and sends text commands for each
' entry. For BC780XLT, BC785D and BC796D it then makes a second pass of key-press sequences that
' set each entry's record flag, polling Main.DLULCancelFlag (set by Button1) before every row.
' ProcessRXDL takes a reply string and a type code and writes fixed-position fields into the
' matching row; its trunk list case reads back the same fields the upload writes. Option Compare
' Text makes every = and <> string test here case-insensitive, so "n" counts the same as "N".
Option Compare Text

Partial Public Class FrmDLUL_A
    Inherits BaseForm

#Region " Windows Form Designer generated code "
#End Region

    Private PriorityChannel As Integer

    ''' <summary>
    ''' Sends rows starting through ending, which are 1-based, so entry i is table row i-1, and
    ''' drives ProgressBar1 and the labels. For the three BC models the bar spans two passes:
    ''' starting 11 and ending 20 give a maximum of 20, phase 1 values 1 to 10 and phase 2 values 11
    ''' to 20. A cancel returns at once, which skips the closing RS_SendOutOfMenu call and the label
    ''' reset.
    ''' </summary>
    Private Sub ULTrunkList(ByVal starting As Integer, ByVal ending As Integer)
        ' s holds the three parts from ConvertNumbertoXYZ: s(0) and s(1) are letters shown as Asc
        ' minus 64, and s(2) is number text in which "10" is sent as "0".
        Dim s(2) As String
        Dim sItemData As String, sTemp As String, sTX As String
        ' sTX2 remembers the previous entry's s(1); because it starts empty, the first row always
        ' goes through the list tag check.
        Dim sTX2 As String = String.Empty
        Dim i As Integer, x As Integer, z As Integer
        Dim bflag As Boolean

        Select Case Main._RadioType
            Case Main.RadioType.OptoScanner, Main.RadioType.USAOptoScanner
                ProgressBar1.Maximum = ending - starting + 1
            Case Main.RadioType.BC780XLT, Main.RadioType.BC785D, Main.RadioType.BC796D
                ProgressBar1.Maximum = (ending - starting + 1) * 2
                Label3.Text = "Phase 1"
        End Select

        For i = starting To ending
            If Main.DLULCancelFlag Then Exit Sub
            s = General.ConvertNumbertoXYZ(i - 1)
            ' Value is set only when it does not exceed Maximum, since a larger value makes
            ' ProgressBar throw.
            If ProgressBar1.Maximum >= i - starting + 1 Then ProgressBar1.Value = i - starting + 1
            bflag = False

            ' An empty Talk Group ID sends no TG command, but the text tag and beep lines still go
            ' out; this matches ProcessRXDL case 7, which stores "------" as empty.
            sTemp = Main.GDVTrunkListBank_A.Table.Rows(i - 1)("Talk Group ID").ToString
            If sTemp <> String.Empty Then
                sItemData = "TG " & s(0) & " " & s(1) & s(2).Replace("10", "0") & " " & sTemp & vbCr
            Else
                sItemData = String.Empty
            End If
            sItemData = sItemData & "TA I " & s(0) & " " & s(1) & s(2).Replace("10", "0") & " " & Main.GDVTrunkListBank_A.Table.Rows(i - 1)("Text Tag").ToString & vbCr
            ' Only a true Beep sends BAN; DBNull or false both send BAF.
            If Main.GDVTrunkListBank_A.Table.Rows(i - 1)("Beep") IsNot DBNull.Value Then
                If General.ToBool(Main.GDVTrunkListBank_A.Table.Rows(i - 1)("Beep")) Then
                    sItemData = sItemData & "BAN I " & s(0) & " " & s(1) & s(2).Replace("10", "0") & vbCr
                Else
                    sItemData = sItemData & "BAF I " & s(0) & " " & s(1) & s(2).Replace("10", "0") & vbCr
                End If
            Else
                sItemData = sItemData & "BAF I " & s(0) & " " & s(1) & s(2).Replace("10", "0") & vbCr
            End If

            ' Sends the batch at most three times. A reply containing two OK lines ends the loop,
            ' and after the third send the loop exits without testing that reply, so the row moves
            ' on either way.
            z = 0
            Do
                sTX = Main.fMain.TxrxSerialPortDLULModes(sItemData)
                z = z + 1
                If z = 3 Then Exit Do
                Application.DoEvents()
                If InStr(sTX, "OK" & vbCr & "OK", CompareMethod.Text) > 0 Then bflag = True
            Loop Until bflag

            ' When s(1) changes, the new list's tag may be sent. x is the row of the list's first
            ' entry (s(2) of "1"), and the tag goes out only if x is a multiple of 10. It is read
            ' from row x, not from row i-1.
            If s(1) <> sTX2 Then
                bflag = False
                x = General.ConvertXYtoNumber_1(s(0) & " " & s(1) & "1")
                If x Mod 10 = 0 Then
                    sItemData = "TA L " & s(0) & " " & s(1) & " " & Main.GDVTrunkListBank_A.Table.Rows(x)("List Text Tag").ToString & vbCr
                    z = 0
                    ' Unlike the item loop, this accepts only a reply that equals OK as a whole,
                    ' ignoring case under Option Compare Text.
                    Do
                        sTX = Main.fMain.TxrxSerialPortDLULModes(sItemData)
                        z = z + 1
                        If z = 3 Then Exit Do
                        Application.DoEvents()
                        If sTX = "OK" Then bflag = True
                    Loop Until bflag
                End If
            End If
            ' Stored after the list check so the next row compares against this entry's list.
            sTX2 = s(1)
            ' Asc minus 64 turns A to Z into 1 to 26 for display; s of {"B","C","4"} shows 2 - 3 -
            ' 4.
            Label2.Text = "Uploading Trunk List Bank " & Asc(s(0)) - 64 & " - " & Asc(s(1)) - 64 & " - " & s(2)
            Application.DoEvents()
        Next

        sTemp = String.Empty
        ' sTemp is cleared so phase 2 sends its navigation keys on the first row. Opto types have
        ' no phase 2 and go straight to RS_SendOutOfMenu.
        Select Case Main._RadioType
            Case Main.RadioType.OptoScanner, Main.RadioType.USAOptoScanner

            Case Main.RadioType.BC780XLT
                ' Phase 2 sets record flags by key commands sent after RS_SendInMenu. This
                ' sequence differs from the BC785D/BC796D one only in its opening keys and in the
                ' digit sent after the bank key.
                RadioSpecific.RS_SendInMenu()
                Label3.Text = "Phase 2"
                Main.fMain.TxrxSerialPortDLULModes("KEY02 3" & vbCr)
                For i = starting To ending
                    If Main.DLULCancelFlag Then Exit Sub
                    s = General.ConvertNumbertoXYZ(i - 1)
                    If ProgressBar1.Maximum >= i - starting + 1 + (ending - starting + 1) Then ProgressBar1.Value = i - starting + 1 + (ending - starting + 1)

                    ' The navigation sequence goes out on the first row and then only when the
                    ' bank letter s(0) changes. Bank and entry numbers of 10 are keyed as 0.
                    If sTemp <> s(0) Then
                        Main.fMain.TxrxSerialPortDLULModes("KEY02 " & CStr(Asc(s(0)) - 64).Replace("10", "0") & vbCr & "KEY02 5" & vbCr & "KEY02 " & CStr(Asc(s(1)) - 64).Replace("10", "0") & vbCr & "KEY03" & vbCr & "KEY02 " & s(2).Replace("10", "0") & vbCr & "KEY04" & vbCr & "KEY11" & vbCr)
                    End If

                    ' A true Record keys 1; DBNull or false keys 2.
                    If Main.GDVTrunkListBank_A.Table.Rows(i - 1)("Record") IsNot DBNull.Value Then
                        If General.ToBool(Main.GDVTrunkListBank_A.Table.Rows(i - 1)("Record")) Then
                            sItemData = "1"
                        Else
                            sItemData = "2"
                        End If
                    Else
                        sItemData = "2"
                    End If

                    Main.fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY02 3" & vbCr & "KEY02 " & sItemData & vbCr & "KEY11" & vbCr & "KEY07" & vbCr)
                    ' After the entry whose s(1) is "J" and s(2) is "10", two extra KEY11 presses
                    ' are sent.
                    If s(1) = "J" AndAlso s(2) = "10" Then Main.fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                    Label2.Text = "Uploading Trunk List Bank " & Asc(s(0)) - 64 & " - " & Asc(s(1)) - 64 & " - " & s(2)
                    sTemp = s(0)
                    Application.DoEvents()
                Next
            Case Main.RadioType.BC785D, Main.RadioType.BC796D
                RadioSpecific.RS_SendInMenu()
                Label3.Text = "Phase 2"
                Main.fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr & "KEY02 2" & vbCr)
                For i = starting To ending
                    If Main.DLULCancelFlag Then Exit Sub
                    s = General.ConvertNumbertoXYZ(i - 1)
                    If ProgressBar1.Maximum >= i - starting + 1 + (ending - starting + 1) Then ProgressBar1.Value = i - starting + 1 + (ending - starting + 1)

                    If sTemp <> s(0) Then
                        Main.fMain.TxrxSerialPortDLULModes("KEY02 " & CStr(Asc(s(0)) - 64).Replace("10", "0") & vbCr & "KEY02 3" & vbCr & "KEY02 " & CStr(Asc(s(1)) - 64).Replace("10", "0") & vbCr & "KEY03" & vbCr & "KEY02 " & s(2).Replace("10", "0") & vbCr & "KEY04" & vbCr & "KEY11" & vbCr)
                    End If

                    If Main.GDVTrunkListBank_A.Table.Rows(i - 1)("Record") IsNot DBNull.Value Then
                        If General.ToBool(Main.GDVTrunkListBank_A.Table.Rows(i - 1)("Record")) Then
                            sItemData = "1"
                        Else
                            sItemData = "2"
                        End If
                    Else
                        sItemData = "2"
                    End If

                    Main.fMain.TxrxSerialPortDLULModes("KEY04" & vbCr & "KEY02 3" & vbCr & "KEY02 " & sItemData & vbCr & "KEY11" & vbCr & "KEY07" & vbCr)
                    If s(1) = "J" AndAlso s(2) = "10" Then Main.fMain.TxrxSerialPortDLULModes("KEY11" & vbCr & "KEY11" & vbCr)
                    Label2.Text = "Uploading Trunk List Bank " & Asc(s(0)) - 64 & " - " & Asc(s(1)) - 64 & " - " & s(2)
                    sTemp = s(0)
                    Application.DoEvents()
                Next
        End Select
        RadioSpecific.RS_SendOutOfMenu()
        Label3.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Only sets the flag; ULTrunkList sees it at the top of its next row and returns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Main.DLULCancelFlag = True
    End Sub

    ''' <summary>
    ''' Escape on the focused button cancels the same way as a click.
    ''' </summary>
    Private Sub Button1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button1.KeyDown
        If e.KeyCode = Keys.Escape Then Main.DLULCancelFlag = True
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes the dialog; its opener disposes it. No cancel flag is set here.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the dialog like a click, and likewise sets no cancel flag.
    ''' </summary>
    Private Sub Button2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button2.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Parses one radio reply, instr1, according to validtype and writes its fields into the
    ''' matching table row, wrapping each row's writes in BeginEdit and EndEdit. Every case derives
    ''' a zero-based row index from fixed 1-based Mid positions and ignores replies whose index
    ''' falls outside the table. Case 6 and unknown types do nothing. instr1 is ByRef but only read.
    ''' </summary>
    Private Sub ProcessRXDL(ByVal validtype As Integer, ByRef instr1 As String)
        Dim index As Integer
        Dim s() As String

        Select Case validtype
            Case 1 'Channels
                ' The channel number is three digits, with "000" meaning 1000: "005" gives index 4
                ' and "000" gives 999.
                index = CInt(Mid(instr1, 2, 3).Replace("000", "1000")) - 1
                If index > -1 AndAlso index < Main.GDVChannels_A.Table.Rows.Count Then
                    ' Splits the reply into lines on CR; each field is then read by column within
                    ' its line.
                    s = instr1.Split(vbCr.ToCharArray)
                    ' PriorityChannel keeps the priority channel number across calls. Responses
                    ' without a seventh line compare against the last one seen. It starts at 0,
                    ' which matches no channel.
                    If s.Length = 7 AndAlso s(6) <> String.Empty Then PriorityChannel = CInt(Mid(s(6), 5, 3).Replace("000", "1000"))
                    Main.GDVChannels_A.Table.Rows(index).BeginEdit()
                    Main.GDVChannels_A.Table.Rows(index)("Frequency") = Mid(s(0), 7, 8).Insert(4, ".")
                    Main.GDVChannels_A.Table.Rows(index)("Tone") = General.ImportValidationToneConversion_A(Mid(s(0), 32, 3))
                    Main.GDVChannels_A.Table.Rows(index)("Text Tag") = Mid(s(1), 10, 16).TrimEnd
                    If Mid(s(0), 26, 1) = "N" Then
                        Main.GDVChannels_A.Table.Rows(index)("Att") = True
                    Else
                        Main.GDVChannels_A.Table.Rows(index)("Att") = False
                    End If
                    If Mid(s(0), 23, 1) = "N" Then
                        Main.GDVChannels_A.Table.Rows(index)("LO") = True
                    Else
                        Main.GDVChannels_A.Table.Rows(index)("LO") = False
                    End If
                    If Mid(s(2), 3, 1) = "N" Then
                        Main.GDVChannels_A.Table.Rows(index)("Beep") = True
                    Else
                        Main.GDVChannels_A.Table.Rows(index)("Beep") = False
                    End If
                    ' Record is written only for these three models; for other types the column is
                    ' left as it was.
                    If Main._RadioType = Main.RadioType.BC780XLT OrElse Main._RadioType = Main.RadioType.BC785D OrElse Main._RadioType = Main.RadioType.BC796D Then
                        If Mid(s(0), 29, 1) = "N" Then
                            Main.GDVChannels_A.Table.Rows(index)("Record") = True
                        Else
                            Main.GDVChannels_A.Table.Rows(index)("Record") = False
                        End If
                    End If
                    If Mid(s(0), 17, 1) = "N" Then
                        Main.GDVChannels_A.Table.Rows(index)("Trunk") = True
                    Else
                        Main.GDVChannels_A.Table.Rows(index)("Trunk") = False
                    End If
                    ' PriorityChannel is one-based, so it is compared with index+1.
                    If PriorityChannel = index + 1 Then
                        Main.GDVChannels_A.Table.Rows(index)("Pri") = True
                    Else
                        Main.GDVChannels_A.Table.Rows(index)("Pri") = False
                    End If
                    ' Before validation, delay drops "+", mode maps "---" to AUTO and steps drops
                    ' "K".
                    Main.GDVChannels_A.Table.Rows(index)("Delay") = General.ImportValidationDelay(Mid(s(3), 3, 4).Replace("+", ""))
                    Main.GDVChannels_A.Table.Rows(index)("Mode") = General.ImportValidationMode(Mid(s(4), 4, 3).Replace("---", "AUTO"))
                    Main.GDVChannels_A.Table.Rows(index)("Steps") = General.ImportValidationSteps(Mid(s(5), 4, 5).Replace("K", ""))
                    Main.GDVChannels_A.Table.Rows(index).EndEdit()
                End If
            Case 2 'Scan Edges
                ' The scan bank letter at column 6 maps A to 0 and B to 1; the text tag is
                ' everything from column 8 on.
                index = Asc(Mid(instr1, 6, 1)) - 65
                If index > -1 AndAlso index < Main.GDVScan_A.Table.Rows.Count Then
                    Main.GDVScan_A.Table.Rows(index).BeginEdit()
                    Main.GDVScan_A.Table.Rows(index)("Text Tag") = Mid(instr1, 8).TrimEnd
                    Main.GDVScan_A.Table.Rows(index).EndEdit()
                End If
            Case 3 'Search
                ' The search bank letter at column 12 maps A to 0. Both limits get the same dot
                ' insertion as channel frequencies.
                index = Asc(Mid(instr1, 12, 1)) - 65
                If index > -1 AndAlso index < Main.GDVSearch_A.Table.Rows.Count Then
                    Main.GDVSearch_A.Table.Rows(index).BeginEdit()
                    Main.GDVSearch_A.Table.Rows(index)("Lower Limit Freq") = Mid(instr1, 3, 8).Insert(4, ".")
                    Main.GDVSearch_A.Table.Rows(index)("Upper Limit Freq") = Mid(instr1, 16, 8).Insert(4, ".")
                    Main.GDVSearch_A.Table.Rows(index)("Text Tag") = Mid(instr1, 34, 16).TrimEnd
                    Main.GDVSearch_A.Table.Rows(index).EndEdit()
                End If
            Case 4 'Search
                ' A single-digit bank in which "0" stands for 10: "3" gives index 2 and "0" gives
                ' 9.
                index = CInt(Mid(instr1, 3, 1).Replace("0", "10")) - 1
                If index > -1 AndAlso index < Main.GDVSearch_A.Table.Rows.Count Then
                    s = instr1.Split(vbCr.ToCharArray)
                    Main.GDVSearch_A.Table.Rows(index).BeginEdit()
                    Main.GDVSearch_A.Table.Rows(index)("Mode") = General.ImportValidationMode(Mid(s(2), 11, 4))
                    ' Steps loses K, H and z, so only the number reaches ImportValidationSteps.
                    Main.GDVSearch_A.Table.Rows(index)("Steps") = General.ImportValidationSteps(Mid(s(1), 11, 4).Replace("K", "").Replace("H", "").Replace("z", ""))
                    Main.GDVSearch_A.Table.Rows(index).EndEdit()
                End If
            Case 5 'Search
                index = CInt(Mid(instr1, 3, 1).Replace("0", "10")) - 1
                If index > -1 AndAlso index < Main.GDVSearch_A.Table.Rows.Count Then
                    Main.GDVSearch_A.Table.Rows(index).BeginEdit()
                    ' Uses the same index rule as case 4, but takes mode and steps through
                    ' GetRadioData with the MODE and STEPS markers instead of fixed columns.
                    Main.GDVSearch_A.Table.Rows(index)("Mode") = General.ImportValidationMode(General.GetRadioData(instr1, vbCr & "MODE" & vbCr, 3))
                    Main.GDVSearch_A.Table.Rows(index)("Steps") = General.ImportValidationSteps(General.GetRadioData(instr1, "STEPS" & vbCr, 3).Replace("K", "").Replace("H", "").Replace("z", ""))
                    Main.GDVSearch_A.Table.Rows(index).EndEdit()
                End If
            Case 6
            Case 7 'Trunk Bank List
                ' The index comes straight from ConvertXYtoNumber_1 without subtracting 1, the
                ' same function ULTrunkList uses to find list rows.
                index = General.ConvertXYtoNumber_1(Mid(instr1, 4, 4))
                If index > -1 AndAlso index < Main.GDVTrunkListBank_A.Table.Rows.Count Then
                    s = instr1.Split(vbCr.ToCharArray)
                    Main.GDVTrunkListBank_A.Table.Rows(index).BeginEdit()
                    ' "------" means no talk group and is stored as empty, so ULTrunkList sends no
                    ' TG command for that entry.
                    Main.GDVTrunkListBank_A.Table.Rows(index)("Talk Group ID") = Mid(s(0), 9, 6).Replace("------", "")
                    Main.GDVTrunkListBank_A.Table.Rows(index)("Text Tag") = Mid(s(1), 11).TrimEnd
                    If Mid(s(2), 3, 1) = "N" Then
                        Main.GDVTrunkListBank_A.Table.Rows(index)("Beep") = True
                    Else
                        Main.GDVTrunkListBank_A.Table.Rows(index)("Beep") = False
                    End If
                    Main.GDVTrunkListBank_A.Table.Rows(index).EndEdit()
                    ' A fourth line carries the list's tag. As in the upload, it goes into the row
                    ' of the list's first entry, and only when that row index is a multiple of 10.
                    If s.Length = 4 Then
                        index = General.ConvertXYtoNumber_1(Mid(s(3), 6, 3) & "1")
                        If index Mod 10 = 0 Then
                            Main.GDVTrunkListBank_A.Table.Rows(index).BeginEdit()
                            Main.GDVTrunkListBank_A.Table.Rows(index)("List Text Tag") = Mid(s(3), 10).TrimEnd
                            Main.GDVTrunkListBank_A.Table.Rows(index).EndEdit()
                        End If
                    End If
                End If
            Case 8 'Record setting
                ' The bank letter at column 4 and the characters at columns 11 and 13 build the
                ' row index, and a "+" at column 21 means record on. As in the upload's phase 2,
                ' only the three BC models store Record.
                index = General.ConvertXYtoNumber_2(Mid(instr1, 4, 1) & Mid(instr1, 11, 1) & Mid(instr1, 13, 1))
                If index > -1 AndAlso index < Main.GDVTrunkListBank_A.Table.Rows.Count Then
                    If Main._RadioType = Main.RadioType.BC780XLT OrElse Main._RadioType = Main.RadioType.BC785D OrElse Main._RadioType = Main.RadioType.BC796D Then
                        Main.GDVTrunkListBank_A.Table.Rows(index).BeginEdit()
                        If Mid(instr1, 21, 1) = "+" Then
                            Main.GDVTrunkListBank_A.Table.Rows(index)("Record") = True
                        Else
                            Main.GDVTrunkListBank_A.Table.Rows(index)("Record") = False
                        End If
                        Main.GDVTrunkListBank_A.Table.Rows(index).EndEdit()
                    End If
                End If
            Case 9 'Record setting
                ' Works like case 8 but takes columns 22 and 24, and treats record as on only when
                ' GetRadioData returns ON for the TR marker.
                index = General.ConvertXYtoNumber_2(Mid(instr1, 4, 1) & Mid(instr1, 22, 1) & Mid(instr1, 24, 1))
                If index > -1 AndAlso index < Main.GDVTrunkListBank_A.Table.Rows.Count Then
                    If Main._RadioType = Main.RadioType.BC780XLT OrElse Main._RadioType = Main.RadioType.BC785D OrElse Main._RadioType = Main.RadioType.BC796D Then
                        Main.GDVTrunkListBank_A.Table.Rows(index).BeginEdit()
                        If General.GetRadioData(instr1, "TR" & vbCr, 3) = "ON" Then
                            Main.GDVTrunkListBank_A.Table.Rows(index)("Record") = True
                        Else
                            Main.GDVTrunkListBank_A.Table.Rows(index)("Record") = False
                        End If
                        Main.GDVTrunkListBank_A.Table.Rows(index).EndEdit()
                    End If
                End If
        End Select
    End Sub

End Class
