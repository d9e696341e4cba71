' Moves channel banks and scanner settings between a connected scanner and this form over the
' serial port, driven by the frmDLUL dialog, whose Tag picks download (1) or upload (2).
' DownLoadUpload sizes the dialog's progress bar, calls DLULPrepare to switch the radio into a
' programming mode and record the connected model, runs the channel and settings transfers, then
' calls DLULCleanup to restore polling and re-enable the UI. Main.DLULCancelFlag is shared by
' every step: each loop checks it and stops early, and both Prepare and Cleanup reset it. Every
' serial command group advances the progress bar by one, and the bar is never pushed past its
' Maximum.
Option Compare Text

Imports System.Text

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ''' <summary>
    ''' The transfer dialog; DownLoadUpload returns at once while it is Nothing, and its check
    ''' boxes, bank list and progress bar steer every transfer below.
    ''' </summary>
    Private frmDLUL As frmDLUL_D

    ''' <summary>
    ''' The model of the connected scanner, set by DLULPrepare: from the scanner's reply in the
    ''' programming modes, and from the program's model in extended mode. ULChannlesHelper reads it,
    ''' and it keeps its previous value in any other mode.
    ''' </summary>
    Private RealScannerType As Main.RadioType


    ''' <summary>
    ''' type 1 prepares a download and type 2 an upload; any other value skips the display message
    ''' and the server text but still changes mode. If Allow refuses, nothing is changed or
    ''' disabled.
    ''' </summary>
    Public Sub DLULPrepare(type As Integer)

        If Not Main.fMain.Allow(1, Nothing) Then Return
        ' Cleared here so that a cancel from an earlier run does not abort this one straight away.
        Main.DLULCancelFlag = False

        ' The panel and tabs are disabled, and DoEvents lets that state paint before the serial
        ' traffic ties up the UI thread; DLULCleanup enables them again.
        Main.VirtualScanner1.Panel1.Enabled = False
        Main.fMain.TabControl1.Enabled = False
        Application.DoEvents()

        General.ChangeOperationModeDLUL()
        RadioSpecific.DisplaysOff()
        If type = 1 Then
            RadioSpecific.DisplayMsg("D/L DATABASE")
        ElseIf type = 2 Then
            RadioSpecific.DisplayMsg("U/L DATABASE")
        End If
        Application.DoEvents()

        Dim data As String

        ' These three modes share the PRG entry path and ask the scanner for its model; only
        ' ExtendedProgrammingMode takes the text-command path below.
        If Main.OperationMode = Main.OperationModes.EnhancedPerformanceProgrammingMode OrElse Main.OperationMode = Main.OperationModes.ProgrammingMode OrElse Main.OperationMode = Main.OperationModes.ExtendedProgrammingMode_8000 Then
            ' Only plain ProgrammingMode also sends the operation text to the server.
            If Main.OperationMode = Main.OperationModes.ProgrammingMode Then
                If type = 1 Then
                    Main.fMain.TxServer("4002 D/L DATABASE", "")
                ElseIf type = 2 Then
                    Main.fMain.TxServer("4002 U/L DATABASE", "")
                End If
            End If

            ' Emptying the port first keeps stale bytes from being read as the reply to PRG.
            SerialPortSendReceive.ClearComPort()

            If Main.ScannerMode = Main.ScannerModes.RS_MODE Then RadioSpecific.RS_SendOutOfMenu()

            Main.fMain.TxrxSerialPortDLULModes("PRG" & Chr(13))


            Main.ScannerFirmwareVersion = General.GetScannerFirmwareVersion() 'We need to run this function after entering programming mode.  

            ' Example: a reply of "MDL,BCD436HP" leaves "BCD436HP", which is then parsed as the
            ' model.
            data = Main.fMain.TxrxSerialPortDLULModes("MDL" & Chr(13)).Replace("MDL,", String.Empty)
            ' Enum.Parse throws if the MDL reply, after "MDL," is removed, is not a RadioType
            ' member name; with Bypass Scanner Type Check the program's model is taken instead.
            If Main.BypassScannerCheck AndAlso Not [Enum].IsDefined(GetType(Main.RadioType), data) Then data = Main._RadioType.ToString
            RealScannerType = CType([Enum].Parse(GetType(Main.RadioType), data), Main.RadioType)

        ElseIf Main.OperationMode = Main.OperationModes.ExtendedProgrammingMode Then
            ' Extended mode announces the operation as a serial text command instead of PRG, and
            ' no model query is made, so the program's own model stands in as the connected model.
            If type = 1 Then
                Main.fMain.TxrxSerialPortDLULModes("4002 D/L DATABASE")
            ElseIf type = 2 Then
                Main.fMain.TxrxSerialPortDLULModes("4002 U/L DATABASE")
            End If

            Main.fMain.TxrxSerialPortDLULModes("4003")
            RealScannerType = Main._RadioType
        End If
    End Sub

    ''' <summary>
    ''' Undoes DLULPrepare for the current mode: the programming modes leave through
    ''' TxrxSerialPortDLULModes_EPG_vbCr (FromBandScope passed through), return to the menu in RS
    ''' mode and restart the poll timer, and extended mode sends its closing command. The UI is
    ''' re-enabled in every mode.
    ''' </summary>
    Public Sub DLULCleanup(FromBandScope As Boolean)
        ' Reset so that a cancel does not carry over into the next transfer.
        Main.DLULCancelFlag = False

        If Main.OperationMode = Main.OperationModes.EnhancedPerformanceProgrammingMode OrElse Main.OperationMode = Main.OperationModes.ProgrammingMode OrElse Main.OperationMode = Main.OperationModes.ExtendedProgrammingMode_8000 Then
            Main.fMain.TxrxSerialPortDLULModes_EPG_vbCr(FromBandScope, False)

            If Main.ScannerMode = Main.ScannerModes.RS_MODE Then RadioSpecific.RS_SendInMenu()

            Main.fMain.TimerPollStart()
        ElseIf Main.OperationMode = Main.OperationModes.ExtendedProgrammingMode Then
            Main.fMain.TxrxSerialPortDLULModes("4004")
        End If

        ' Poll mode is set only after the mode-specific exit commands have been sent.
        General.ChangeOperationModePoll()

        Main.VirtualScanner1.Panel1.Enabled = True
        Main.fMain.TabControl1.Enabled = True
        ' Both the main form's cursor and this form's own cursor are reset.
        Main.fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Tag 1 downloads and Tag 2 uploads; if neither check box of that direction is ticked, or Tag
    ''' holds another value, nothing is sent.
    ''' </summary>
    Public Sub DownLoadUpload()
        'On Error Resume Next

        If frmDLUL Is Nothing Then Return

        ' The bar's Maximum is the number of progress steps the transfer will make, so the
        ' constants below must stay in step with the increments in the transfer routines.
        Dim DownLoadBar, UpLoadBar As Integer

        If CInt(frmDLUL.Tag) = 1 Then
            If frmDLUL.DLCheckBox1.Checked OrElse frmDLUL.DLCheckBox2.Checked Then
                frmDLUL.Label14.Text = "00:00:00"

                ' One step per channel of each checked bank, e.g. 3 checked banks give 3 ×
                ' ChannelsPerBank steps.
                If frmDLUL.DLCheckBox1.Checked Then DownLoadBar += (frmDLUL.CheckedListBox1.CheckedItems.Count * ChannelsPerBank)

                If frmDLUL.DLCheckBox2.Checked Then
                    ' 9 and 19 equal the progress increments in the two model branches of
                    ' DLSettings1; models not listed here add no steps.
                    Select Case Main._RadioType
                        Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                            DownLoadBar += 9
                        Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                            DownLoadBar += 19
                    End Select
                End If

                ' Maximum is set before Value is reset to 0.
                frmDLUL.ProgressBar1.Maximum = DownLoadBar
                frmDLUL.ProgressBar1.Value = 0

                ' Label14 was zeroed above so the timer display starts from 00:00:00.
                UpdateElapsedTime("Start")
                Application.DoEvents()
                ' The scanner is put into programming mode only after the bar is sized, and the
                ' transfers below rely on it.
                DLULPrepare(1)
                If frmDLUL.DLCheckBox1.Checked Then
                    ' BanksToClear returns 1-based banks, and Enumerable.Range covers SelectRows'
                    ' inclusive row span, e.g. rows 50 to 99 give Range(50, 50). Clearing happens
                    ' before the download so that the read channels land in emptied rows.
                    For Each Bank As Integer In BanksToClear(frmDLUL.DLRadioButton1.Checked, frmDLUL.DLRadioButton2.Checked)
                        Dim BeginRow, EndRow As Integer
                        SelectRows(Bank, BeginRow, EndRow)
                        ClearRows(Enumerable.Range(BeginRow, EndRow - BeginRow + 1))
                    Next
                    DLChannels()
                End If
                If frmDLUL.DLCheckBox2.Checked Then
                    DLSettings()
                End If
                UpdateElapsedTime("Stop")

                ' The bar is filled to its Maximum only when the run was not cancelled, so a
                ' cancelled run shows where it stopped.
                If Not Main.DLULCancelFlag Then frmDLUL.ProgressBar1.Value = frmDLUL.ProgressBar1.Maximum
                ' Cleanup also runs after a cancel, since every transfer routine returns normally
                ' when the flag is set.
                DLULCleanup(False)
            End If
        ElseIf CInt(frmDLUL.Tag) = 2 Then
            If frmDLUL.ULCheckBox1.Checked OrElse frmDLUL.ULCheckBox2.Checked Then
                frmDLUL.Label14.Text = "00:00:00"

                ' Upload steps count the checked banks plus the banks to clear, because
                ' DeleteScannerBank and ULChannels each step once per row. Example: 2 checked
                ' banks with the Selected option give (2 + 2) × ChannelsPerBank; with the All
                ' option and 10 list items, (2 + 10) × ChannelsPerBank.
                If frmDLUL.ULCheckBox1.Checked Then UpLoadBar += ((frmDLUL.CheckedListBox1.CheckedItems.Count + BanksToClear(frmDLUL.ULRadioButton1.Checked, frmDLUL.ULRadioButton2.Checked).Count) * ChannelsPerBank)

                If frmDLUL.ULCheckBox2.Checked Then
                    ' Models not listed here add no settings steps to the bar.
                    Select Case Main._RadioType
                        Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                            UpLoadBar += 24
                        Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                            UpLoadBar += 137
                    End Select
                End If

                frmDLUL.ProgressBar1.Maximum = UpLoadBar
                frmDLUL.ProgressBar1.Value = 0

                UpdateElapsedTime("Start")
                Application.DoEvents()
                DLULPrepare(2)
                If frmDLUL.ULCheckBox1.Checked Then
                    For Each Bank As Integer In BanksToClear(frmDLUL.ULRadioButton1.Checked, frmDLUL.ULRadioButton2.Checked)
                        ' Banks are blanked on the scanner before channels are written, so a bank
                        ' that is cleared and also uploaded ends with only the uploaded rows.
                        DeleteScannerBank(Bank)
                    Next
                    ULChannels()
                End If
                If frmDLUL.ULCheckBox2.Checked Then
                    ULSettings()
                End If
                UpdateElapsedTime("Stop")

                If Not Main.DLULCancelFlag Then frmDLUL.ProgressBar1.Value = frmDLUL.ProgressBar1.Maximum
                DLULCleanup(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads every channel of each checked bank from the scanner, collects the replies in one list
    ''' and hands the list to ProcessChannels at the end. After a cancel the rows read so far are
    ''' still processed.
    ''' </summary>
    Private Sub DLChannels()

        If Main.DLULCancelFlag Then Return
        'On Error Resume Next
        Dim lst As New List(Of String)
        Dim rowNum, BeginRow, EndRow As Integer
        ' The checked banks are copied first, since a finished bank is unchecked in the loop.
        Dim enu As IEnumerator = frmDLUL.CheckedListBox1.CheckedIndices.Cast(Of Integer).ToArray.GetEnumerator
        While enu.MoveNext
            rowNum = CInt(enu.Current)
            If Main.DLULCancelFlag Then Exit While
            ' Selecting the bank highlights progress, and DoEvents repaints and lets a cancel
            ' click set the flag between banks.
            frmDLUL.CheckedListBox1.SelectedIndex = rowNum
            Application.DoEvents()
            ' CheckedIndices are 0-based, while SelectRows takes the 1-based bank number.
            SelectRows(rowNum + 1, BeginRow, EndRow)
            For i As Integer = BeginRow To EndRow
                DLChannlesHelper(i, lst)
            Next

            ' A bank is unchecked only when it finished uncancelled, so after a cancel the
            ' unfinished banks stay checked for another run.
            If Not Main.DLULCancelFlag Then frmDLUL.CheckedListBox1.SetItemChecked(rowNum, False)
        End While
        ' The enumerator of an array is released here only if it implements IDisposable.
        If TypeOf enu Is IDisposable Then TryCast(enu, IDisposable).Dispose()
        ProcessChannels(lst)
    End Sub

    ''' <summary>
    ''' Index is a 0-based grid row and the scanner's channel numbers are 1-based, so row 0 asks for
    ''' "CIN,1". An empty reply is skipped and takes no progress step.
    ''' </summary>
    Private Sub DLChannlesHelper(Index As Integer, List As List(Of String))
        Dim data As String = String.Empty
        Index += 1
        data = Main.fMain.TxrxSerialPortDLULModes("CIN," & Index & Chr(13))
        If data.Trim() = String.Empty Then Return
        Dim tmp As String() = data.Split(New Char() {","c})
        ' When the second field is not numeric the reply lacks a channel number, and it is
        ' inserted after the four-character "CIN," prefix: with Index 5, "CIN,Name,..." becomes
        ' "CIN,5,Name,...".
        If tmp.Length > 1 AndAlso Not Common_PS_RF.IsNumericStr(tmp(1)) Then
            data = data.Insert(4, Index & ",")
        End If
        List.Add(data)
        ' The guard stops Value from going past Maximum, which would throw.
        If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
        If Main.DLULCancelFlag Then Return
    End Sub

    ''' <summary>
    ''' Builds every channel line once with WriteChannels, then sends the lines for the rows of each
    ''' checked bank. Line i of the split text is sent for grid row i, so WriteChannels' output
    ''' order must follow the grid rows.
    ''' </summary>
    Private Sub ULChannels()
        If Main.DLULCancelFlag Then Return
        'On Error Resume Next
        Application.DoEvents()
        Dim sb As StringBuilder = WriteChannels()
        ' Empty entries are dropped, so any blank line in WriteChannels' output would move every
        ' later row to a lower index.
        Dim rows As String() = sb.ToString().Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

        Dim rowNum, BeginRow, EndRow As Integer
        Dim enu As IEnumerator = frmDLUL.CheckedListBox1.CheckedIndices.Cast(Of Integer).ToArray.GetEnumerator
        While enu.MoveNext
            rowNum = CInt(enu.Current)
            If Main.DLULCancelFlag Then Exit While
            frmDLUL.CheckedListBox1.SelectedIndex = rowNum
            Application.DoEvents()
            SelectRows(rowNum + 1, BeginRow, EndRow)
            For i As Integer = BeginRow To EndRow
                ULChannlesHelper(i, rows)
            Next

            ' As in DLChannels, a cancelled bank stays checked.
            If Not Main.DLULCancelFlag Then frmDLUL.CheckedListBox1.SetItemChecked(rowNum, False)
        End While
        If TypeOf enu Is IDisposable Then TryCast(enu, IDisposable).Dispose()
    End Sub

    ''' <summary>
    ''' An index past the end of rows is skipped silently with no progress step. One trailing field
    ''' is always cut off; a second is cut for the BC125AT family, and one more when the connected
    ''' scanner is a BCD436HP or BCD536HP below firmware 2.0. Example: "CIN,1,A,B,C" on a BC125AT is
    ''' sent as "CIN,1,A".
    ''' </summary>
    Private Sub ULChannlesHelper(index As Integer, rows As String())
        If index < rows.Length Then
            Dim rowString As String = rows(index)
            Dim str1 As String

            str1 = RemoveLastField(rowString)

            Select Case Main._RadioType
                Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                    str1 = RemoveLastField(str1)
                Case Else
            End Select

            ' This test reads RealScannerType, the model found on the port, not the program's
            ' model in Main._RadioType.
            Select Case RealScannerType
                Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP
                    If Main.ScannerFirmwareVersion < 2.0 Then
                        str1 = RemoveLastField(str1)
                    End If
                Case Else
            End Select

            Dim data As String = Main.fMain.TxrxSerialPortDLULModes(str1 & Chr(13))

            ' A reply containing ERR is logged with the model, firmware, comma count and the line
            ' sent; the upload still goes on to the next row.
            If data.Contains("ERR") Then
                Dim sb As New StringBuilder
                sb.Append("Radio Type=" & Main._RadioType.ToString() & vbTab & "Scanner Firmware=" & Main.ScannerFirmwareVersion & vbTab & "CountChar=" & Common_PS_RF.CountChar(str1, ",") & vbTab & "str1=" & str1)
                Common_PS_RF.SendMonitorIssues("MI-27", "Data_D - ULChannels: " & sb.ToString())
            End If

            If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
            If Main.DLULCancelFlag Then Return
        End If
    End Sub

    ''' <summary>
    ''' Cuts the text at its last comma, which is dropped: "A,B,C" gives "A,B". Text with no comma
    ''' gives an empty string.
    ''' </summary>
    Private Function RemoveLastField(InStr As String) As String
        Dim idx As Integer = InStr.LastIndexOf(",")

        If idx > -1 Then
            Return InStr.Substring(0, idx)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' The banks (1-based) that a clear option names: the checked ones, all of them, or none.
    ''' </summary>
    Private Function BanksToClear(Selected As Boolean, All As Boolean) As Integer()
        ' All wins over Selected; with 10 list items it returns banks 1 to 10. Selected turns the
        ' 0-based checked indices into 1-based banks.
        If All Then Return Enumerable.Range(1, frmDLUL.CheckedListBox1.Items.Count).ToArray
        If Selected Then Return frmDLUL.CheckedListBox1.CheckedIndices.Cast(Of Integer).Select(Function(i) i + 1).ToArray
        Return New Integer() {}
    End Function

    ''' <summary>
    ''' Writes the same blank channel line to every channel of the bank, numbering channels from 1
    ''' as in DLChannlesHelper. This step does not test frmDLUL for Nothing, so it relies on the
    ''' dialog being open, as DownLoadUpload ensures. A cancel stops it partway through the bank.
    ''' </summary>
    Private Sub DeleteScannerBank(Bank As Integer)
        Dim BeginRow, EndRow As Integer
        SelectRows(Bank, BeginRow, EndRow)
        For i As Integer = BeginRow To EndRow
            Dim newline As String = "CIN," & (i + 1) & ",,00000000,AUTO,2,0,0,0,SRCH,0,1,0,0,Off,AUTO,Off,0,400,0,"
            Dim data As String = Main.fMain.TxrxSerialPortDLULModes(newline & Chr(13))

            If Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
            If Main.DLULCancelFlag Then Return
        Next
    End Sub

    Private Sub DLSettings()
        'On Error Resume Next
        If Main.DLULCancelFlag Then Return
        Dim sb As StringBuilder = DLSettings1()

        Dim List As New List(Of String)
        ' The text is split on CR only, so the LF of each appended vbCrLf stays at the start of
        ' the next item.
        Dim rows As String() = sb.ToString().Split(New Char() {ControlChars.Cr})

        For Each item As String In rows
            List.Add(item)
        Next

        ' Settings are reset to defaults before the read list is applied, then the edit controls
        ' are refreshed from them.
        DefaultSettings()
        ProcessSettings(List)

        RefreshEdits()
    End Sub

    ''' <summary>
    ''' Queries the scanner's settings for one of two model families and appends each reply followed
    ''' by CRLF. Some calls send several commands joined by CR in one write. Each command group is
    ''' one progress step, and on cancel the text read so far is returned without the ERR check.
    ''' Other models get an empty result.
    ''' </summary>
    Private Function DLSettings1() As StringBuilder
        Dim sb As New StringBuilder
        'On Error Resume Next

        Select Case Main._RadioType
            Case Main.RadioType.BC125AT, Main.RadioType.UBC121XLT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                sb.Append(Main.fMain.TxrxSerialPortDLULModes("MDL" & ChrW(13) & "VER" & ChrW(13) & "PRI" & ChrW(13) & "KBP" & Chr(13)) & vbCrLf)
                sb.Append(Main.fMain.TxrxSerialPortDLULModes("BSV" & ChrW(13) & "BLT" & ChrW(13) & "CNT" & ChrW(13)) & vbCrLf)
                sb.Append(Main.fMain.TxrxSerialPortDLULModes("BPL" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("SCO" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("CLC" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("SCG" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                ' The ten queries count as a single progress step.
                For i = 1 To 10
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("CSP," & i.ToString() & Chr(13)) & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("CSG" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("SSG" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("WXS" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                Dim retFunc As String = String.Empty
                Dim result As String() = Nothing
                Dim value As Integer = 0
                ' Reads records repeatedly until a reply has fewer than two fields, or its second
                ' field converts to -1 or 0; only accepted replies are kept. Apart from these ends
                ' and a cancel, the loop has no bound. DoEvents lets a cancel click through.
                While value <> -1
                    Application.DoEvents()
                    If Main.DLULCancelFlag Then Return sb
                    retFunc = Main.fMain.TxrxSerialPortDLULModes("GLF" & Chr(13))
                    result = retFunc.Split(New Char() {","c})
                    If result.Length < 2 Then
                        Exit While
                    End If
                    value = General.ConvertStrToNumber(result(1))
                    If value = -1 OrElse value = 0 Then
                        Exit While
                    End If
                    sb.Append(retFunc & vbCrLf)
                End While
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN
                sb.Append(Main.fMain.TxrxSerialPortDLULModes("MDL" & ChrW(13) & "VER" & ChrW(13) & "OMS" & ChrW(13) & "PRI" & ChrW(13) & "KBP" & Chr(13)) & vbCrLf)
                sb.Append(Main.fMain.TxrxSerialPortDLULModes("BSV" & ChrW(13) & "BLT" & ChrW(13) & "BKL" & ChrW(13) & "CNT" & ChrW(13) & "DUD" & ChrW(13) & "SCN" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("SCO" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                For i = 1 To 10
                    ' Index 10 is sent as 0 and the 0 in the reply is put back: i = 10 sends
                    ' "BIN,0" and a reply "BIN,0,..." is stored as "BIN,10,...". Indexes 1 to 9
                    ' are not changed by the first Replace.
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("BIN," & i.ToString().Replace("10", "0") & Chr(13)).Replace("BIN,0", "BIN,10") & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("SCG" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                For i = 1 To 10 'Changed from 9 to 10 on 12/6/2022 after adding the new bank 37.
                    ' Same 10-to-0 mapping as the BIN loop above.
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("CSP," & i.ToString().Replace("10", "0") & Chr(13)).Replace("CSP,0", "CSP,10") & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("CSG" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                For i = 1 To 14
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("SLS," & i.ToString() & Chr(13)) & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("SSG" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("SHK" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                ' SSP numbers start at 2 with one query per service-search row: 5 rows send SSP,2
                ' through SSP,6.
                For i = 2 To DataGridViewServiceSearch.Rows.Count + 1
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("SSP," & i.ToString() & Chr(13)) & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("PBS" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                For i = 1 To 10
                    ' Same 10-to-0 mapping as the BIN loop.
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("CBS," & i.ToString().Replace("10", "0") & Chr(13)).Replace("CBS,0", "CBS,10") & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("WXS" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                For i = 1 To 5
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("SGP," & i.ToString() & Chr(13)) & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                For i = 1 To 10
                    ' Same 10-to-0 mapping as the BIN loop.
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("TON," & i.ToString().Replace("10", "0") & Chr(13)).Replace("TON,0", "TON,10") & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                For i = 1 To 31
                    sb.Append(Main.fMain.TxrxSerialPortDLULModes("DBC," & i.ToString() & Chr(13)) & vbCrLf)
                Next
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                sb.Append(Main.fMain.TxrxSerialPortDLULModes("BSP" & Chr(13)) & vbCrLf)
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                Dim retFunc As String = String.Empty
                Dim result As String() = Nothing
                Dim idxValue As Integer = 0
                While idxValue <> -1
                    Application.DoEvents()
                    If Main.DLULCancelFlag Then Return sb
                    retFunc = Main.fMain.TxrxSerialPortDLULModes("GLF" & Chr(13))
                    result = retFunc.Split(New Char() {","c})
                    If result.Length < 2 Then
                        Exit While
                    End If
                    idxValue = General.ConvertStrToNumber(result(1))
                    If idxValue = -1 OrElse idxValue = 0 Then
                        Exit While
                    End If
                    sb.Append(retFunc & vbCrLf)
                End While
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb

                retFunc = String.Empty
                result = Nothing
                Dim aValue As Integer = 0
                ' Same stop rules as the GLF loop. Each accepted reply is preceded by an extra CR,
                ' so DLSettings' CR split turns "prev CR LF CR GIE..." into "prev", an LF-only
                ' item, and "GIE..." with no leading LF.
                While aValue <> -1
                    Application.DoEvents()
                    If Main.DLULCancelFlag Then Return sb
                    retFunc = Main.fMain.TxrxSerialPortDLULModes("GIE" & Chr(13))
                    result = retFunc.Split(New Char() {","c})
                    If result.Length < 2 Then
                        Exit While
                    End If
                    aValue = General.ConvertStrToNumber(result(1))
                    If aValue = -1 OrElse aValue = 0 Then
                        Exit While
                    End If
                    sb.Append(ChrW(13) & retFunc & vbCrLf)
                End While
                If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
                If Main.DLULCancelFlag Then Return sb


            Case Else
        End Select

        ' ERR anywhere in the combined replies logs the whole text with the model and firmware.
        ' This is reached only when the run was not cancelled.
        If sb.ToString.Contains("ERR") Then
            Dim sb1 As New StringBuilder
            sb1.Append("Radio Type=" & Main._RadioType.ToString() & vbTab & "Scanner Firmware=" & Main.ScannerFirmwareVersion & vbTab & sb.ToString)
            Common_PS_RF.SendMonitorIssues("MI-27", "Data_D - DLSettings1: " & sb1.ToString())
        End If

        Return sb
    End Function

End Class
