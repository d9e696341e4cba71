' Downloads search bank settings from the radio over the serial link in two phases, passing each
' accepted reply to ProcessRXDL with a format code. Phase 1 queries lettered banks A to J with
' direct commands. Phase 2 runs only for the listed radio types and uses key presses and screen
' reads to collect numbered banks 1 to 10. Both loops return at once when DLULCancelFlag is set.
Option Compare Text

Partial Public Class FrmDLUL_A
    Inherits BaseForm

    Private Sub DLSearch()
        Dim s As String
        Dim Bank As Integer

        ' Twenty steps cover the ten lettered and ten numbered banks; the guard before each
        ' assignment keeps Value within Maximum.
        ProgressBar1.Maximum = 20

        ' Search Bank Names
        ' first for SSB Search Banks (A-J)
        Label3.Text = "Phase 1"
        ' Bank is a character code: Chr(67) gives "C", and 67 - 64 gives progress step 3.
        For Bank = 65 To 74 ' 65='A', 74='J'
            If DLULCancelFlag = True Then Exit Sub
            If ProgressBar1.Maximum >= Bank - 64 Then ProgressBar1.Value = Bank - 64
            Dim GotAns As Boolean = False
            Dim BankSelectCmdStr As String = "LL " & Chr(Bank) & vbCr & "LU " & Chr(Bank) & vbCr & "TA S " & Chr(Bank) & vbCr
            Dim [Try] As Integer = 0
            Do
                s = fMain.TxrxSerialPortDLULModes(BankSelectCmdStr)
                [Try] += 1
                ' Gives up after the third send once that reply has been checked.
                Application.DoEvents()
                ' Only a reply that starts with "LL", is shorter than 50 characters and holds
                ' exactly two carriage returns counts as an answer.
                If Mid(s, 1, 2) = "LL" AndAlso (s.Length < 50) AndAlso
                    CountChar(s, vbCr) = 2 Then GotAns = True
            Loop Until GotAns OrElse [Try] = 3

            If GotAns Then
                ProcessRXDL(3, s)
            End If

            Label2.Text = "Downloading Search Bank " & Bank - 64
            Application.DoEvents()
        Next Bank
        ' next Normal Search Banks (1-10)
        Select Case _RadioType
            Case RadioType.BCD396T, RadioType.BCD996T, RadioType.BCD396XT, RadioType.BCD996XT
                Label3.Text = "Phase 2"
                fMain.TxrxSerialPortDLULModes("KEY09H" & vbCr)
                For Bank = 1 To 10
                    If DLULCancelFlag = True Then Exit Sub
                    If ProgressBar1.Maximum >= Bank + 10 Then ProgressBar1.Value = Bank + 10
                    ' Bank 10 is sent and labelled as "0". The "SM" line is prepended so that the
                    ' parsed text carries the bank number ahead of the radio's reply.
                    s = "SM" & Bank.ToString.Replace("10", "0") & vbCr &
                        fMain.TxrxSerialPortDLULModes("KEY02 " & Bank.ToString.Replace("10", "0") & vbCr)
                    s &= vbCr & "STEPS" & vbCr &
                        fMain.TxrxSerialPortDLULModes("KEY02 2" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr)
                    s &= vbCr & "MODE" & vbCr &
                        fMain.TxrxSerialPortDLULModes("KEY02 3" & vbCr & "LCD2" & vbCr & "LCD3" & vbCr & "LCD4" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                    ' With the "OK" acknowledgements stripped, a complete answer holds exactly
                    ' eight carriage returns; anything else is dropped.
                    s = s.Replace(vbCr & "OK", "")
                    If CountChar(s, vbCr) = 8 Then ProcessRXDL(5, s)
                    Label2.Text = "Downloading Search Bank " & Bank.ToString
                    Application.DoEvents()
                Next Bank

            Case RadioType.BC780XLT
                Label3.Text = "Phase 2"
                RS_SendInMenu()
                fMain.TxrxSerialPortDLULModes("KEY02 4" & vbCr & "KEY04" & vbCr)
                For Bank = 1 To 10
                    If DLULCancelFlag = True Then Exit Sub
                    If ProgressBar1.Maximum >= Bank + 10 Then ProgressBar1.Value = Bank + 10
                    s = "SM" & Bank.ToString.Replace("10", "0") & vbCr &
                        fMain.TxrxSerialPortDLULModes("KEY02 " & Bank.ToString.Replace("10", "0") & vbCr & "KEY02 2" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY02 3" & vbCr & "LCD LINE1" & vbCr & "KEY11" & vbCr & "KEY11" & vbCr)
                    s = s.Replace(vbCr & "OK", "")
                    ' A reply with any other shape is skipped, and that bank stays unparsed.
                    If Mid(s, 1, 2) = "SM" AndAlso
                        CountChar(s, vbCr) = 2 Then
                        ProcessRXDL(4, s)
                    End If
                    Label2.Text = "Downloading Search Bank " & Bank.ToString
                    Application.DoEvents()
                Next Bank

        End Select
        ' This runs for every radio type, but only when no cancel caused an early return.
        RS_SendOutOfMenu()
        Label3.Text = String.Empty

    End Sub

End Class
