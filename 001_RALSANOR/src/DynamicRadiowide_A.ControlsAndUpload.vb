' Builds a grid of 120 check boxes on Panel2 at run time. Clicks on them, and changes to the
' control's other setting controls, become text commands sent through
' fMain.TxrxSerialPortDLULModes. Every sending path has the same wrapper: a gate through
' fMain.Allow, a wait cursor and ChangeOperationModeDLUL, then a mode-specific preamble and
' postamble around the real commands, and finally ChangeOperationModePoll. For modes 1, 3 and 4
' the wrapper clears the port, sends IDF, steps the menu state according to ScannerMode and
' restarts polling. For mode 7 it brackets the work with 4000 and 4005. Option Compare Text makes
' this file's default string comparisons case-insensitive.
Option Compare Text

Partial Public Class DynamicRadiowide_A
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Lays out 12 rows of 10 check boxes, cb(0) to cb(119), plus ten column headers numbered 1 to
    ''' 10 and one caption per row, so cb must hold at least 120 entries. Row r holds indices 10r to
    ''' 10r+9, which makes a box's row int1 \ 10 and its column int1 Mod 10. The name
    ''' RunTimeCheckBox&lt;index&gt; given to each box is what CbTrunk later parses back into the
    ''' index.
    ''' </summary>
    Private Sub CreateCheckBoxes()

        For int1 As Integer = 0 To 119
            If int1 < 10 Then
                Dim lblH As New DMLabel
                With lblH
                    .Size = New Size(16, 16)
                    ' The header for column 10, whose text is "10", is placed at x = 112 + 9*24 =
                    ' 328 instead of the 331 the general formula would give, three pixels left of
                    ' the pattern.
                    If int1 = 9 Then
                        .Location = New Point(112 + (int1 * 24), 0)
                    Else
                        .Location = New Point(115 + (int1 * 24), 0)
                    End If
                    .Name = "H_RunTimeLabel" & int1
                    ' The header text is int1 + 1, converted implicitly to a string, so headers
                    ' read 1 to 10.
                    .Text = int1 + 1
                End With
                Panel2.Controls.Add(lblH)
            End If

            Select Case int1
                ' A row caption is added once per row, at the first index of each group of ten.
                Case 0, 10, 20, 30, 40, 50, 60, 70, 80, 90, 100, 110
                    Dim lblV As New DMLabel
                    With lblV
                        .Size = New Size(110, 12)
                        ' y = 18 + int1*2 equals 18 + 20*row, two pixels below the top of that
                        ' row's boxes at 16 + 20*row; for int1 = 30 the caption sits at y = 78
                        ' beside boxes at y = 76.
                        .Location = New Point(4, 18 + (int1 * 2))
                        Select Case int1
                            Case 0
                                .Text = "Scan Banks"
                            Case 10
                                .Text = "Search Banks"
                            Case 20
                                .Text = "Trunk ID Scan List 1"
                            Case 30
                                .Text = "Trunk ID Scan List 2"
                            Case 40
                                .Text = "Trunk ID Scan List 3"
                            Case 50
                                .Text = "Trunk ID Scan List 4"
                            Case 60
                                .Text = "Trunk ID Scan List 5"
                            Case 70
                                .Text = "Trunk ID Scan List 6"
                            Case 80
                                .Text = "Trunk ID Scan List 7"
                            Case 90
                                .Text = "Trunk ID Scan List 8"
                            Case 100
                                .Text = "Trunk ID Scan List 9"
                            Case 110
                                .Text = "Trunk ID Scan List 10"
                        End Select
                        .Name = "V_RunTimeLabel" & int1
                    End With
                    Panel2.Controls.Add(lblV)
            End Select


            ' Each box sits 24 pixels right of the previous one in its row, starting at x = 114;
            ' for example cb(57) is row 5, column 7, at (114 + 7*24, 116) = (282, 116).
            cb(int1) = New MyRW_CheckBox_A
            cb(int1).Size = New Size(16, 19)
            ' The row decides the handler: row 0 goes to cbScan_Click, row 1 to cbSearch_Click,
            ' and rows 2 to 11 all share cbTrunk_Click, which tells them apart by the sender's
            ' name.
            Select Case int1
                Case 0 To 9
                    cb(int1).Location = New Point(114 + ((int1 - 0) * 24), 16)
                    AddHandler cb(int1).Click, AddressOf cbScan_Click
                Case 10 To 19
                    cb(int1).Location = New Point(114 + ((int1 - 10) * 24), 36)
                    AddHandler cb(int1).Click, AddressOf cbSearch_Click
                Case 20 To 29
                    cb(int1).Location = New Point(114 + ((int1 - 20) * 24), 56)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 30 To 39
                    cb(int1).Location = New Point(114 + ((int1 - 30) * 24), 76)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 40 To 49
                    cb(int1).Location = New Point(114 + ((int1 - 40) * 24), 96)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 50 To 59
                    cb(int1).Location = New Point(114 + ((int1 - 50) * 24), 116)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 60 To 69
                    cb(int1).Location = New Point(114 + ((int1 - 60) * 24), 136)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 70 To 79
                    cb(int1).Location = New Point(114 + ((int1 - 70) * 24), 156)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 80 To 89
                    cb(int1).Location = New Point(114 + ((int1 - 80) * 24), 176)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 90 To 99
                    cb(int1).Location = New Point(114 + ((int1 - 90) * 24), 196)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 100 To 109
                    cb(int1).Location = New Point(114 + ((int1 - 100) * 24), 216)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
                Case 110 To 119
                    cb(int1).Location = New Point(114 + ((int1 - 110) * 24), 236)
                    AddHandler cb(int1).Click, AddressOf cbTrunk_Click
            End Select

            ' CbTrunk strips the RunTimeCheckBox prefix from this name and applies CInt to the
            ' rest, so the name must keep exactly this form.
            cb(int1).Name = "RunTimeCheckBox" & int1

            Panel2.Controls.Add(cb(int1))
        Next
    End Sub

    ''' <summary>
    ''' If fMain.Allow(2, Nothing) returns False, the handler returns before changing the cursor or
    ''' the operation mode, and nothing is sent.
    ''' </summary>
    Private Sub cbScan_Click(ByVal sender As Object, e As EventArgs)
        If Not fMain.Allow(2, Nothing) Then Exit Sub
        ' DLULCancelFlag is reset here and again right after the bank command, leaving it False
        ' when the handler ends in modes 1, 3, 4 and 7.
        DLULCancelFlag = False
        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        ' ChangeOperationModeDLUL comes before any serial traffic and is paired with
        ' ChangeOperationModePoll at the end. Every path past the Allow check reaches that
        ' pairing, including a mode matching neither branch.
        ChangeOperationModeDLUL()

        ' Modes 1, 3 and 4 use the carriage-return command set: the port is cleared and IDF is
        ' sent. When ScannerMode is 30, the out-of-menu command is also sent before the bank
        ' command.
        If OperationMode = 1 Or OperationMode = 3 Or OperationMode = 4 Then
            '83626
            ClearComPort()
            fMain.TxrxSerialPortDLULModes("IDF" & vbCr)
            If ScannerMode = 30 Then RS_SendOutOfMenu()
            '83626
            cbScan()
            DLULCancelFlag = False
            '83626
            If ScannerMode = 30 Then
                RS_SendInMenu()
            Else
                RS_SendOutOfMenu()
            End If

            '89389
            fMain.TimerPollStart()
        ElseIf OperationMode = 7 Then
            ' Mode 7 skips the port clearing and IDF and instead brackets the command with 4000
            ' and 4005, both sent without a carriage return. Polling is not restarted by this
            ' branch.
            fMain.TxrxSerialPortDLULModes("4000")   '83626
            cbScan()
            DLULCancelFlag = False
            fMain.TxrxSerialPortDLULModes("4005")   '83626
        End If

        ' Restores polling mode and the normal cursors. If OperationMode matched no branch, this
        ' is reached without any command having been sent.
        ChangeOperationModePoll()
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Encodes row 0 as letters: each checked box from cb(0) to cb(9) appends A to J in index
    ''' order, then SB plus the letters and a carriage return is sent. With cb(0), cb(2) and cb(9)
    ''' checked the command is "SB ACJ"; with none checked it is "SB " followed by the carriage
    ''' return.
    ''' </summary>
    Private Sub cbScan()
        Dim strcb As String

        '82226

        strcb = String.Empty

        With cb(0)
            If .Checked Then strcb = strcb & "A"
        End With

        With cb(1)
            If .Checked Then strcb = strcb & "B"
        End With

        With cb(2)
            If .Checked Then strcb = strcb & "C"
        End With

        With cb(3)
            If .Checked Then strcb = strcb & "D"
        End With

        With cb(4)
            If .Checked Then strcb = strcb & "E"
        End With

        With cb(5)
            If .Checked Then strcb = strcb & "F"
        End With

        With cb(6)
            If .Checked Then strcb = strcb & "G"
        End With

        With cb(7)
            If .Checked Then strcb = strcb & "H"
        End With

        With cb(8)
            If .Checked Then strcb = strcb & "I"
        End With

        With cb(9)
            If .Checked Then strcb = strcb & "J"
        End With

        fMain.TxrxSerialPortDLULModes("SB " & strcb & vbCr)

    End Sub

    ''' <summary>
    ''' Same wrapper as cbScan_Click, but the work step is cbSearch, so row 1 is sent instead of row
    ''' 0.
    ''' </summary>
    Private Sub cbSearch_Click(ByVal sender As Object, e As EventArgs)
        If Not fMain.Allow(2, Nothing) Then Exit Sub
        DLULCancelFlag = False
        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        ChangeOperationModeDLUL()

        If OperationMode = 1 Or OperationMode = 3 Or OperationMode = 4 Then
            '83626
            ClearComPort()
            fMain.TxrxSerialPortDLULModes("IDF" & vbCr)
            If ScannerMode = 30 Then RS_SendOutOfMenu()
            '83626
            cbSearch()
            DLULCancelFlag = False
            '83626
            If ScannerMode = 30 Then
                RS_SendInMenu()
            Else
                RS_SendOutOfMenu()
            End If

            '89389
            fMain.TimerPollStart()
        ElseIf OperationMode = 7 Then
            fMain.TxrxSerialPortDLULModes("4000")   '83626
            cbSearch()
            DLULCancelFlag = False
            fMain.TxrxSerialPortDLULModes("4005")   '83626
        End If

        ChangeOperationModePoll()
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Encodes row 1, cb(10) to cb(19), as letters A to J the same way as cbScan, but sends them
    ''' with the CB prefix; with cb(11) and cb(14) checked the command is "CB BE".
    ''' </summary>
    Private Sub cbSearch()
        Dim strcb As String

        strcb = String.Empty

        With cb(10)
            If .Checked Then strcb = strcb & "A"
        End With

        With cb(11)
            If .Checked Then strcb = strcb & "B"
        End With

        With cb(12)
            If .Checked Then strcb = strcb & "C"
        End With

        With cb(13)
            If .Checked Then strcb = strcb & "D"
        End With

        With cb(14)
            If .Checked Then strcb = strcb & "E"
        End With

        With cb(15)
            If .Checked Then strcb = strcb & "F"
        End With

        With cb(16)
            If .Checked Then strcb = strcb & "G"
        End With

        With cb(17)
            If .Checked Then strcb = strcb & "H"
        End With

        With cb(18)
            If .Checked Then strcb = strcb & "I"
        End With

        With cb(19)
            If .Checked Then strcb = strcb & "J"
        End With

        fMain.TxrxSerialPortDLULModes("CB " & strcb & vbCr)

    End Sub

    ''' <summary>
    ''' Same wrapper again; the sender is passed through so CbTrunk can tell which of the ten trunk
    ''' rows was clicked.
    ''' </summary>
    Private Sub cbTrunk_Click(ByVal sender As Object, e As EventArgs)

        If Not fMain.Allow(2, Nothing) Then Exit Sub
        DLULCancelFlag = False
        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        ChangeOperationModeDLUL()

        If OperationMode = 1 Or OperationMode = 3 Or OperationMode = 4 Then
            '83626
            ClearComPort()
            fMain.TxrxSerialPortDLULModes("IDF" & vbCr)
            If ScannerMode = 30 Then RS_SendOutOfMenu()
            '83626
            CbTrunk(sender)
            DLULCancelFlag = False
            '83626
            If ScannerMode = 30 Then
                RS_SendInMenu()
            Else
                RS_SendOutOfMenu()
            End If

            '89389
            fMain.TimerPollStart()
        ElseIf OperationMode = 7 Then
            fMain.TxrxSerialPortDLULModes("4000")   '83626
            CbTrunk(sender)
            DLULCancelFlag = False
            fMain.TxrxSerialPortDLULModes("4005")   '83626
        End If

        ChangeOperationModePoll()
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Sends one trunk row to the device and then refreshes that row from the reply. It saves the
    ''' reply to a bare SB query and selects the bank letter for the clicked row. It then sends that
    ''' row's letters with IS, repeats the IS query once on an ERR or NG reply, and resends the
    ''' saved reply. Finally it rewrites the row's check boxes from the letters the device answered
    ''' with.
    ''' </summary>
    Private Sub CbTrunk(ByVal sender As System.Object)
        Dim s2 As String
        Dim s2M As String
        Dim strList As String
        Dim int2 As Integer
        Dim CheckBox2Activate As Integer = 0

        '82226

        strList = String.Empty

        With CType(sender, CheckBox)
            ' The index comes from the name set in CreateCheckBoxes, so "RunTimeCheckBox57" yields
            ' 57. The sender must be a CheckBox with such a name, or the cast or CInt throws.
            int2 = CInt(.Name.Replace("RunTimeCheckBox", ""))
        End With

        ' The reply to the bare SB query is kept in s2M and resent verbatim, with a carriage
        ' return, after the trunk list exchange.
        s2M = fMain.TxrxSerialPortDLULModes("SB" & vbCr)   '83626
        ' Each exchange in this method is followed by a 300 ms pause on the UI thread.
        System.Threading.Thread.Sleep(300)
        '2e'82930

        Select Case int2
            ' Rows 2 to 11 map to bank letters A to J and to CheckBox2Activate 1 to 10; for index
            ' 57 the row is 5, giving "SB D" and CheckBox2Activate 4. An index below 20 matches no
            ' case, leaving an empty command and CheckBox2Activate 0, but CreateCheckBoxes wires
            ' only rows 2 to 11 to this method.
            Case 20 To 29
                strList = "SB A"
                CheckBox2Activate = 1
            Case 30 To 39
                strList = "SB B"
                CheckBox2Activate = 2
            Case 40 To 49
                strList = "SB C"
                CheckBox2Activate = 3
            Case 50 To 59
                strList = "SB D"
                CheckBox2Activate = 4
            Case 60 To 69
                strList = "SB E"
                CheckBox2Activate = 5
            Case 70 To 79
                strList = "SB F"
                CheckBox2Activate = 6
            Case 80 To 89
                strList = "SB G"
                CheckBox2Activate = 7
            Case 90 To 99
                strList = "SB H"
                CheckBox2Activate = 8
            Case 100 To 109
                strList = "SB I"
                CheckBox2Activate = 9
            Case 110 To 119
                strList = "SB J"
                CheckBox2Activate = 10
        End Select

        strList = strList & vbCr
        ' A space is appended to the bank reply, so the IS reply concatenated next starts one
        ' position after it.
        s2 = fMain.TxrxSerialPortDLULModes(strList) & " "   '83626
        System.Threading.Thread.Sleep(300)
        ' CheckBox2Activate*10+10 to +19 is the clicked row again: for index 57 that is 4*10+10 =
        ' 50 up to 59. Its checked boxes become letters A to J.
        strList = String.Empty

        '2e'82930
        With cb(CheckBox2Activate * 10 + 10)
            If .Checked Then strList = strList & "A"
        End With

        With cb(CheckBox2Activate * 10 + 11)
            If .Checked Then strList = strList & "B"
        End With

        With cb(CheckBox2Activate * 10 + 12)
            If .Checked Then strList = strList & "C"
        End With

        With cb(CheckBox2Activate * 10 + 13)
            If .Checked Then strList = strList & "D"
        End With

        With cb(CheckBox2Activate * 10 + 14)
            If .Checked Then strList = strList & "E"
        End With

        With cb(CheckBox2Activate * 10 + 15)
            If .Checked Then strList = strList & "F"
        End With

        With cb(CheckBox2Activate * 10 + 16)
            If .Checked Then strList = strList & "G"
        End With

        With cb(CheckBox2Activate * 10 + 17)
            If .Checked Then strList = strList & "H"
        End With

        With cb(CheckBox2Activate * 10 + 18)
            If .Checked Then strList = strList & "I"
        End With

        With cb(CheckBox2Activate * 10 + 19)
            If .Checked Then strList = strList & "J"
        End With

        ' The trunk list command is IS followed by the letters; for example "IS AF" goes out when
        ' the first and sixth boxes of the row are checked. Its reply is appended to s2.
        strList = "IS " & strList & vbCr
        s2 = s2 & fMain.TxrxSerialPortDLULModes(strList)    '83626
        System.Threading.Thread.Sleep(300)
        '2e'82930

        If InStr(s2, "ERR", CompareMethod.Text) = 6 Then  'They work, but the monitor comes back ERR
            ' Position 6 is where the IS reply begins when the bank reply is four characters long
            ' (four plus the added space). On ERR or NG there, s2 is cut back to its first five
            ' characters and the reply to a bare IS query is appended instead. The ERR check and
            ' the NG check run one after the other.
            s2 = Mid(s2, 1, 5)
            s2 = s2 & fMain.TxrxSerialPortDLULModes("IS" & vbCr) ' Ask again, it should be ok now.   '83626
        End If

        If InStr(s2, "NG", CompareMethod.Text) = 6 Then  'We asked for a bank that does not exist in the scanner
            s2 = Mid(s2, 1, 5)
            s2 = s2 & fMain.TxrxSerialPortDLULModes("IS" & vbCr) ' Ask again, it should be ok now.   '83626
        End If

        ' The saved SB reply is sent back here, after the trunk list exchange and before the row
        ' is refreshed.
        fMain.TxrxSerialPortDLULModes(s2M & vbCr)   '83626
        s2M = String.Empty
        ' s2M is reused for the letters to apply: ERR and NG are removed and everything from
        ' position 9 onward is kept. For s2 = "SB D IS ABF", positions 1 to 8 are "SB D IS " and
        ' the result is "ABF".
        s2M = Mid(s2.Replace("ERR", "").Replace("NG", ""), 9)

        If s2.Length > 3 Then
            ' The fourth character of s2 is taken as the bank letter and turned into a row offset,
            ' A = 0 up to J = 9. With "SB D ..." this gives 68 - 65 = 3, and the boxes updated are
            ' cb(50) to cb(59). A reply of three characters or fewer, or a letter outside A to J,
            ' leaves every box unchanged.
            int2 = Asc(Mid(s2, 4, 1)) - 65

            If (int2 > -1) And (int2 < 10) Then
                ' Each box is set by whether its letter appears anywhere in s2M, compared
                ' case-insensitively, so a letter missing from the reply clears its box. With
                ' "ABF", only the first, second and sixth boxes of the row end up checked.
                If InStr(s2M, "A", CompareMethod.Text) > 0 Then cb(int2 * 10 + 20).Checked = True Else cb(int2 * 10 + 20).Checked = False
                If InStr(s2M, "B", CompareMethod.Text) > 0 Then cb(int2 * 10 + 21).Checked = True Else cb(int2 * 10 + 21).Checked = False
                If InStr(s2M, "C", CompareMethod.Text) > 0 Then cb(int2 * 10 + 22).Checked = True Else cb(int2 * 10 + 22).Checked = False
                If InStr(s2M, "D", CompareMethod.Text) > 0 Then cb(int2 * 10 + 23).Checked = True Else cb(int2 * 10 + 23).Checked = False
                If InStr(s2M, "E", CompareMethod.Text) > 0 Then cb(int2 * 10 + 24).Checked = True Else cb(int2 * 10 + 24).Checked = False
                If InStr(s2M, "F", CompareMethod.Text) > 0 Then cb(int2 * 10 + 25).Checked = True Else cb(int2 * 10 + 25).Checked = False
                If InStr(s2M, "G", CompareMethod.Text) > 0 Then cb(int2 * 10 + 26).Checked = True Else cb(int2 * 10 + 26).Checked = False
                If InStr(s2M, "H", CompareMethod.Text) > 0 Then cb(int2 * 10 + 27).Checked = True Else cb(int2 * 10 + 27).Checked = False
                If InStr(s2M, "I", CompareMethod.Text) > 0 Then cb(int2 * 10 + 28).Checked = True Else cb(int2 * 10 + 28).Checked = False
                If InStr(s2M, "J", CompareMethod.Text) > 0 Then cb(int2 * 10 + 29).Checked = True Else cb(int2 * 10 + 29).Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Delegates to DLRW, which does its own Allow check.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DLRW()

    End Sub

    ''' <summary>
    ''' Wrapper around RS_DLRW: it checks fMain.Allow with 1 rather than 2 and disables
    ''' fMain.TabControl1 for the duration. It shows the D/L RW SETTINGS message on the displays,
    ''' and in mode 3 it also reports that message to the server through TxServer before the serial
    ''' preamble.
    ''' </summary>
    Private Sub DLRW()

        If Not fMain.Allow(1, Nothing) Then Exit Sub
        ' On Error Resume Next makes a failing statement fall through to the next one, so the tab
        ' control is re-enabled and the cursors restored even if a step in between raises an
        ' error.
        On Error Resume Next

        '89389
        DLULCancelFlag = False
        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        fMain.TabControl1.Enabled = False
        ' DoEvents processes pending UI messages, so the disabled tab control and wait cursor are
        ' painted before the blocking exchange; it is repeated after DisplayMsg for the message.
        Application.DoEvents()

        ChangeOperationModeDLUL()

        DisplaysOff()
        DisplayMsg("D/L RW SETTINGS")
        '83877
        Application.DoEvents()

        ' Modes 1, 3 and 4 use the carriage-return preamble; mode 3 additionally sends 4002 D/L RW
        ' SETTINGS to the server first.
        If (OperationMode = 1) Or (OperationMode = 3) Or (OperationMode = 4) Then
            '83361
            If OperationMode = 3 Then fMain.TxServer("4002 D/L RW SETTINGS", "")
            ClearComPort()
            fMain.TxrxSerialPortDLULModes("IDF" & vbCr)   '83626
            '83626
            If ScannerMode = 30 Then RS_SendOutOfMenu()
            RS_DLRW()
            DLULCancelFlag = False
            '83626
            If ScannerMode = 30 Then
                RS_SendInMenu()
            Else
                RS_SendOutOfMenu()
            End If

            '89389
            fMain.TimerPollStart()
        ElseIf OperationMode = 7 Then
            '83361
            fMain.TxrxSerialPortDLULModes("4002 D/L RW SETTINGS")   '83626
            ' In mode 7 the 4002 message goes over the serial link instead of TxServer, ahead of
            ' the 4000 opener.
            fMain.TxrxSerialPortDLULModes("4000")   '83626
            RS_DLRW()
            DLULCancelFlag = False
            fMain.TxrxSerialPortDLULModes("4005")   '83626
        End If

        ChangeOperationModePoll()

        '89389
        fMain.TabControl1.Enabled = True
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Sends a single setting chosen by int1 through ULRW1, with the same Allow(2, Nothing),
    ''' operation-mode and preamble/postamble wrapper as the check-box handlers. Unlike DLRW it
    ''' leaves the tab control enabled and shows no message. On Error Resume Next lets the cursor
    ''' and mode restoration run even after an error.
    ''' </summary>
    Private Sub ULRW(ByVal int1 As Integer)

        If Not fMain.Allow(2, Nothing) Then Exit Sub
        On Error Resume Next

        '89389
        DLULCancelFlag = False
        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        ChangeOperationModeDLUL()

        If (OperationMode = 1) Or (OperationMode = 3) Or (OperationMode = 4) Then
            '83626
            ClearComPort()
            fMain.TxrxSerialPortDLULModes("IDF" & vbCr)
            If ScannerMode = 30 Then RS_SendOutOfMenu()
            '83626
            ULRW1(int1)
            DLULCancelFlag = False
            If ScannerMode = 30 Then
                RS_SendInMenu()
            Else
                RS_SendOutOfMenu()
            End If

            '89389
            fMain.TimerPollStart()
        ElseIf OperationMode = 7 Then
            fMain.TxrxSerialPortDLULModes("4000")   '83626
            ULRW1(int1)
            DLULCancelFlag = False
            fMain.TxrxSerialPortDLULModes("4005")   '83626
        End If

        ChangeOperationModePoll()
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Maps a setting code to its command. Codes 1 and 7 send a command picked by the combo's
    ''' SelectedIndex 0, 1 or 2, and nothing for any other index. Codes 2 to 5 and 16 send an
    ''' N-suffixed command when the box is checked and an F-suffixed one otherwise. Codes 6 and 8 to
    ''' 15 delegate to the RS_SendULRW routines, codes 17 to 31 send a numbered FP entry, and any
    ''' other code sends nothing.
    ''' </summary>
    Private Sub ULRW1(ByVal int1 As Integer)
        Select Case int1
            Case 1
                Select Case ComboBox11.SelectedIndex
                    Case 0
                        fMain.TxrxSerialPortDLULModes("LTN" & vbCr)   '83626
                    Case 1
                        fMain.TxrxSerialPortDLULModes("LTD" & vbCr)   '83626
                    Case 2
                        fMain.TxrxSerialPortDLULModes("LTF" & vbCr)   '83626
                End Select
            Case 2
                If CheckBox1.Checked Then
                    fMain.TxrxSerialPortDLULModes("LMN" & vbCr)   '83626
                Else
                    fMain.TxrxSerialPortDLULModes("LMF" & vbCr)   '83626
                End If
            Case 3
                If CheckBox2.Checked Then
                    fMain.TxrxSerialPortDLULModes("BPN" & vbCr)   '83626
                Else
                    fMain.TxrxSerialPortDLULModes("BPF" & vbCr)   '83626
                End If
            Case 4
                If CheckBox3.Checked Then
                    fMain.TxrxSerialPortDLULModes("ELN" & vbCr)   '83626
                Else
                    fMain.TxrxSerialPortDLULModes("ELF" & vbCr)   '83626
                End If
            Case 5
                If CheckBox4.Checked Then
                    fMain.TxrxSerialPortDLULModes("DSN" & vbCr)   '83626
                Else
                    fMain.TxrxSerialPortDLULModes("DSF" & vbCr)   '83626
                End If
            Case 6
                '83727
                RS_SendULRWCT_A()
            Case 7
                Select Case ComboBox14.SelectedIndex
                    Case 0
                        fMain.TxrxSerialPortDLULModes("MUA" & vbCr)   '83626
                    Case 1
                        fMain.TxrxSerialPortDLULModes("MUN" & vbCr)   '83626
                    Case 2
                        fMain.TxrxSerialPortDLULModes("MUF" & vbCr)   '83626
                End Select
            Case 8
                '83727
                RS_SendULRWAPCO_A()
            Case 9
                '83877
                Application.DoEvents()
                RS_SendULRWRecord_A()
            Case 10
                '83877
                Application.DoEvents()
                RS_SendULRWDelay_A()
            Case 11
                '83877
                Application.DoEvents()
                RS_SendULRWAtt_A()
            Case 12
                '82636
                RS_SendULRWCTCSS_DCS()
            Case 13
                '82636
                RS_SendULRWTone_A()
            Case 14
                '83877
                Application.DoEvents()
                RS_SendULRWChain_A()
            Case 15
                '83877
                Application.DoEvents()
                RS_SendULRWWA_A()
            Case 16
                If CheckBox9.Checked Then
                    fMain.TxrxSerialPortDLULModes("FPN" & vbCr)   '83626
                Else
                    fMain.TxrxSerialPortDLULModes("FPF" & vbCr)   '83626
                End If
            Case 17
                ' The text goes through Val and a six-digit zero-padded format, and an all-zero
                ' result is shortened to "0": "123" becomes "FP 01 000123", while "" or "abc" give
                ' Val 0 and "FP 01 0". Codes 17 to 31 address entries 01 to 15 from TextBox61 to
                ' TextBox75.
                fMain.TxrxSerialPortDLULModes("FP 01 " & Format$(Val(TextBox61.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 18
                fMain.TxrxSerialPortDLULModes("FP 02 " & Format$(Val(TextBox62.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 19
                fMain.TxrxSerialPortDLULModes("FP 03 " & Format$(Val(TextBox63.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 20
                fMain.TxrxSerialPortDLULModes("FP 04 " & Format$(Val(TextBox64.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 21
                fMain.TxrxSerialPortDLULModes("FP 05 " & Format$(Val(TextBox65.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 22
                fMain.TxrxSerialPortDLULModes("FP 06 " & Format$(Val(TextBox66.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 23
                fMain.TxrxSerialPortDLULModes("FP 07 " & Format$(Val(TextBox67.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 24
                fMain.TxrxSerialPortDLULModes("FP 08 " & Format$(Val(TextBox68.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 25
                fMain.TxrxSerialPortDLULModes("FP 09 " & Format$(Val(TextBox69.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 26
                fMain.TxrxSerialPortDLULModes("FP 10 " & Format$(Val(TextBox70.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 27
                fMain.TxrxSerialPortDLULModes("FP 11 " & Format$(Val(TextBox71.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 28
                fMain.TxrxSerialPortDLULModes("FP 12 " & Format$(Val(TextBox72.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 29
                fMain.TxrxSerialPortDLULModes("FP 13 " & Format$(Val(TextBox73.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 30
                fMain.TxrxSerialPortDLULModes("FP 14 " & Format$(Val(TextBox74.Text), ("000000")).Replace("000000", "0"))  '83626
            Case 31
                fMain.TxrxSerialPortDLULModes("FP 15 " & Format$(Val(TextBox75.Text), ("000000")).Replace("000000", "0"))  '83626
        End Select
    End Sub

    Private Sub ComboBox11_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox11.DropDownClosed
        ' Empty combo text ends the handler before ULRW, so nothing is sent when the list closes
        ' with no text.
        If ComboBox11.Text = String.Empty Then Exit Sub '88857
        '88411
        Application.DoEvents()
        ' DoEvents lets the closed drop-down finish its pending messages before ULRW blocks on the
        ' serial exchange.
        ULRW(1)

    End Sub

    ''' <summary>
    ''' Each handler in this group forwards only its own fixed code to ULRW; the pairings must match
    ''' the cases in ULRW1, e.g. CheckBox1 gives 2, which sends LMN or LMF.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
        ULRW(2)

    End Sub

    Private Sub CheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        ULRW(3)

    End Sub

    Private Sub CheckBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.Click
        ULRW(4)

    End Sub

    Private Sub CheckBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.Click
        ULRW(5)

    End Sub

    ''' <summary>
    ''' Code 6 hands the whole setting to RS_SendULRWCT_A instead of a single command built in
    ''' ULRW1.
    ''' </summary>
    Private Sub ComboBox13_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox13.DropDownClosed
        '83727 Implement a more efficient ULRW routine
        If ComboBox13.Text = String.Empty Then Exit Sub '88857
        '83727
        Application.DoEvents()
        ULRW(6)

    End Sub

    Private Sub ComboBox14_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox14.DropDownClosed
        If ComboBox14.Text = String.Empty Then Exit Sub '88857
        '88411
        Application.DoEvents()
        ULRW(7)

    End Sub

    Private Sub CheckBox20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox20.Click
        '83727 Implement a more efficient ULRW routine
        ULRW(8)

    End Sub

    Private Sub CheckBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.Click
        ULRW(9)

    End Sub

    Private Sub ComboBox15_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox15.DropDownClosed
        If ComboBox15.Text = String.Empty Then Exit Sub '88857
        '88411
        Application.DoEvents()
        ULRW(10)

    End Sub

    Private Sub CheckBox10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox10.Click
        ULRW(11)

    End Sub

    Private Sub ComboBox16_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox16.DropDownClosed
        '83876 Fix minor issues with TS variations RW menu

        If ComboBox16.Text = String.Empty Then Exit Sub '88857
        '88411
        Application.DoEvents()
        ULRW(12)

    End Sub

    Private Sub ComboBox17_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox17.DropDownClosed
        '83876 Fix minor issues with TS variations RW menu

        If ComboBox17.Text = String.Empty Then Exit Sub '88857
        '88411
        Application.DoEvents()
        ULRW(13)

    End Sub

    Private Sub CheckBox19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox19.Click
        '83727 Implement a more efficient ULRW routine
        ULRW(14)

    End Sub

    Private Sub CheckBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.Click
        ULRW(15)

    End Sub

    Private Sub CheckBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox9.Click
        ULRW(16)

    End Sub

    ''' <summary>
    ''' Derives the code from the sender's name minus 44: TextBox61 gives 17, sending FP 01, and a
    ''' TextBox75 routed here would give 31, FP 15. Handles lists only TextBox61. The sender must be
    ''' a MyRW_TextBox_A named TextBox plus digits, or the cast or CInt throws, and the value is
    ''' sent whenever focus leaves, changed or not.
    ''' </summary>
    Private Sub TextBox61_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox61.LostFocus

        ULRW(CInt(CType(sender, MyRW_TextBox_A).Name.Replace("TextBox", "")) - 44)

    End Sub

End Class
