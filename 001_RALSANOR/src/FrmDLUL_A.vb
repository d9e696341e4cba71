' Runs a scanner database download or upload, with the direction taken from the form's Tag (1
' download, 2 upload). On load it checks the database and permission, then shows an options dialog
' prefilled from values kept on DynDB_A and a bitmask, saves the choices back, and keeps the
' dialog's comma-separated Tag in StrArray. The first activation turns the trunk-list range into
' row numbers, calls DLULPrepare to lock the UI and switch the radio to transfer mode, runs each
' requested section in a fixed order, and ends with DLULCleanup. Option Compare Text makes string
' "=" case-insensitive, so a field "scan" still matches "SCAN".
Option Compare Text

Partial Public Class FrmDLUL_A

#Region "Declarations"

    ''' <summary>
    ''' Fields from the dialog's Tag, split on commas: 0–1 channel range, 2 "SCAN", 3 "SEARCH", 4–5
    ''' trunk-list range, 6–7 TBS range; Activated reads all eight, indices 0 to 7.
    ''' </summary>
    Private StrArray() As String
    ''' <summary>
    ''' Set on the first Activated event so the transfer runs once, not each time the form regains
    ''' focus.
    ''' </summary>
    Private FormDLULFlag As Boolean
    ''' <summary>
    ''' Set in DLULPrepare when RS_SendGetTrunk_Takeout_A returns True; DLULCleanup reads it to
    ''' choose how the radio is restored.
    ''' </summary>
    Private TrunkFlag As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "UI Events"

    Private Sub FrmDLUL_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        If DBOpen = False Then
            Common_PS_RF.Message(Me, DB_Fav_Msg1, False)
            ' Closing during Load ends the dialog before it is shown.
            Me.Close()
            Exit Sub
        End If

        ' Permission is checked here and again in DLULPrepare; failing here closes the form before
        ' the options dialog is shown.
        If Not fMain.Allow(1, Nothing) Then Me.Close() : Exit Sub

        SetFormIcon(Me)

        Dim ImportForm As New FrmImport_A

        With ImportForm

            ' ImportCheckBoxOptions_A stores the five checkboxes as bits 1, 2, 4, 8 and 16; a
            ' value of 5 checks CheckBox1 and CheckBox3.
            If (ImportCheckBoxOptions_A And 1) <> 0 Then .CheckBox1.Checked = True
            If (ImportCheckBoxOptions_A And 2) <> 0 Then .CheckBox2.Checked = True
            If (ImportCheckBoxOptions_A And 4) <> 0 Then .CheckBox3.Checked = True
            If (ImportCheckBoxOptions_A And 8) <> 0 Then .CheckBox4.Checked = True
            If (ImportCheckBoxOptions_A And 16) <> 0 Then .CheckBox5.Checked = True

            ' Each text box gets the value saved from the previous run, or a default when nothing
            ' has been saved yet.
            If DynDB_A.frmDLULTextBox1 <> String.Empty Then
                .TextBox1.Text = DynDB_A.frmDLULTextBox1
            Else
                .TextBox1.Text = "1"
            End If

            ' The default end channel is 500 for MaxChannels 550 and 1000 for 1100; for any other
            ' MaxChannels this block leaves TextBox2 alone.
            If MaxChannels = 550 Then
                If DynDB_A.frmDLULTextBox2 <> String.Empty Then
                    .TextBox2.Text = DynDB_A.frmDLULTextBox2
                Else
                    .TextBox2.Text = "500"
                End If
            ElseIf MaxChannels = 1100 Then
                If DynDB_A.frmDLULTextBox2 <> String.Empty Then
                    .TextBox2.Text = DynDB_A.frmDLULTextBox2
                Else
                    .TextBox2.Text = "1000"
                End If
            End If

            If DynDB_A.frmDLULTextBox3 <> String.Empty Then
                .TextBox3.Text = DynDB_A.frmDLULTextBox3
            Else
                .TextBox3.Text = "1"
            End If

            If DynDB_A.frmDLULTextBox4 <> String.Empty Then
                .TextBox4.Text = DynDB_A.frmDLULTextBox4
            Else
                .TextBox4.Text = "1"
            End If

            If DynDB_A.frmDLULTextBox5 <> String.Empty Then
                .TextBox5.Text = DynDB_A.frmDLULTextBox5
            Else
                .TextBox5.Text = "1"
            End If

            If DynDB_A.frmDLULTextBox6 <> String.Empty Then
                .TextBox6.Text = DynDB_A.frmDLULTextBox6
            Else
                .TextBox6.Text = "10"
            End If

            If DynDB_A.frmDLULTextBox7 <> String.Empty Then
                .TextBox7.Text = DynDB_A.frmDLULTextBox7
            Else
                .TextBox7.Text = "1"
            End If

            If DynDB_A.frmDLULTextBox8 <> String.Empty Then
                .TextBox8.Text = DynDB_A.frmDLULTextBox8
            Else
                .TextBox8.Text = "1"
            End If

            .Label1.Visible = False

            ' tempmaxchannels gets the same 500 or 1000 limit that the TextBox2 default uses.
            If MaxChannels = 550 Then
                .tempmaxchannels = 500
            ElseIf MaxChannels = 1100 Then
                .tempmaxchannels = 1000
            End If

            ' Fills TextBox2 when the MaxChannels blocks above set nothing.
            If .TextBox2.Text = String.Empty Then .TextBox2.Text = CStr(.tempmaxchannels)

            .tempmaxtglist = 10

            If CInt(Me.Tag) = 1 Then
                .Text = "Download From Scanner"
            ElseIf CInt(Me.Tag) = 2 Then
                .Text = "Upload To Scanner"
            End If

            ' Runs modally, so the lines below read the dialog's state only after the user closes
            ' it.
            .ShowDialog(Me)

            ' Packs the checkboxes back into the same bitmask; CheckBox1 and CheckBox3 checked
            ' gives 1 Or 4 = 5.
            ImportCheckBoxOptions_A = CInt(IIf(.CheckBox1.Checked, 1, 0)) Or CInt(IIf(.CheckBox2.Checked, 2, 0)) Or CInt(IIf(.CheckBox3.Checked, 4, 0)) Or CInt(IIf(.CheckBox4.Checked, 8, 0)) Or CInt(IIf(.CheckBox5.Checked, 16, 0))

            ' Saved even when the dialog returns no usable Tag, so the next run starts from these
            ' entries.
            DynDB_A.frmDLULTextBox1 = .TextBox1.Text
            DynDB_A.frmDLULTextBox2 = .TextBox2.Text
            DynDB_A.frmDLULTextBox3 = .TextBox3.Text
            DynDB_A.frmDLULTextBox4 = .TextBox4.Text
            DynDB_A.frmDLULTextBox5 = .TextBox5.Text
            DynDB_A.frmDLULTextBox6 = .TextBox6.Text
            DynDB_A.frmDLULTextBox7 = .TextBox7.Text
            DynDB_A.frmDLULTextBox8 = .TextBox8.Text

            ' Eight fields need at least seven commas, so a Tag shorter than seven characters,
            ' such as an empty one, cannot carry them and the form closes.
            If .Tag Is Nothing OrElse CStr(.Tag).Length < 7 Then
                Me.Close()
                Exit Sub
            End If

            StrArray = (CStr(.Tag).Split(","c))
            .Dispose()
            ImportForm = Nothing
            Application.DoEvents()
            If StrArray Is Nothing Then Exit Sub
        End With
        ' The title stays empty until DLULPrepare sets "Download" or "Upload".
        Me.Text = String.Empty

    End Sub

    Private Sub FrmDLUL_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

        If FormDLULFlag Then Exit Sub
        FormDLULFlag = True

        ' Lets the form finish painting before the long transfer starts on the UI thread.
        Application.DoEvents()
        ' From here on, a failing statement such as CInt on a blank or non-numeric field is
        ' skipped and the next statement runs.
        On Error Resume Next

        Dim BaneeStrings As String() = Nothing
        Dim PMapStrings As String() = Nothing

        'IF THERE IS TBL OR PMAP....DO THE CALCS HERE TO GET THE ROW#

        If StrArray(4) <> String.Empty Then
            ' Trunk-list bounds arrive as three dash-separated parts, for example "2-3-4".
            BaneeStrings = (StrArray(4).Split("-"c))
        End If

        If StrArray(5) <> String.Empty Then
            PMapStrings = (StrArray(5).Split("-"c))
        End If

        If BaneeStrings Is Nothing = False Then
            ' Turns the three parts into a 1-based row number with weights 100, 10 and 1: "2-3-4"
            ' gives 100 + 20 + 3 + 1 = 124, and "1-1-1" gives 1.
            StrArray(4) = CStr(((CInt(BaneeStrings(0)) - 1) * 100) + ((CInt(BaneeStrings(1)) - 1) * 10) + (CInt(BaneeStrings(2)) - 1) + 1)
        End If

        If PMapStrings Is Nothing = False Then
            StrArray(5) = CStr(((CInt(PMapStrings(0)) - 1) * 100) + ((CInt(PMapStrings(1)) - 1) * 10) + (CInt(PMapStrings(2)) - 1) + 1)
        End If

        ' Must run before any section: it clears DLULCancelFlag and puts the radio into transfer
        ' mode.
        DLULPrepare()

        ' Sections run in this order: channels, scan banks, search, trunk list, TBS; each is
        ' skipped once DLULCancelFlag is set, and a range section also needs both of its bounds
        ' filled in.
        If CInt(Me.Tag) = 1 Then 'download

            If StrArray(0) <> String.Empty AndAlso StrArray(1) <> String.Empty Then
                If DLULCancelFlag = False Then
                    DLChannels(CInt(StrArray(0)), CInt(StrArray(1)))
                End If
            End If

            If StrArray(2) = "SCAN" Then
                If DLULCancelFlag = False Then
                    DLScan()
                End If
            End If

            If StrArray(3) = "SEARCH" Then
                If DLULCancelFlag = False Then
                    DLSearch()
                End If
            End If

            If StrArray(4) <> String.Empty AndAlso StrArray(5) <> String.Empty Then
                If DLULCancelFlag = False Then
                    DLTrunkList(CInt(StrArray(4)), CInt(StrArray(5)))
                End If
            End If

            If StrArray(6) <> String.Empty AndAlso StrArray(7) <> String.Empty Then
                If DLULCancelFlag = False Then
                    DLTBS(CInt(StrArray(6)), CInt(StrArray(7)))
                End If
            End If

        ElseIf CInt(Me.Tag) = 2 Then 'upload

            If StrArray(0) <> String.Empty AndAlso StrArray(1) <> String.Empty Then
                If DLULCancelFlag = False Then
                    ULChannels(CInt(StrArray(0)), CInt(StrArray(1)))
                End If
            End If

            If StrArray(2) = "SCAN" Then
                If DLULCancelFlag = False Then
                    ULScan()
                End If
            End If

            If StrArray(3) = "SEARCH" Then
                If DLULCancelFlag = False Then
                    ULSearch()
                End If
            End If

            If StrArray(4) <> String.Empty AndAlso StrArray(5) <> String.Empty Then
                If DLULCancelFlag = False Then
                    ULTrunkList(CInt(StrArray(4)), CInt(StrArray(5)))
                End If
            End If

            If StrArray(6) <> String.Empty AndAlso StrArray(7) <> String.Empty Then
                If DLULCancelFlag = False Then
                    ULTBS(CInt(StrArray(6)), CInt(StrArray(7)))
                End If
            End If

        End If

        ' Runs whether the sections finished or were canceled, and restores the radio and UI.
        DLULCleanup()

    End Sub

#End Region

#Region "Methods"

    Private Sub DLULPrepare()

        ' Without permission this exits before DLULCancelFlag is cleared and before the UI is
        ' locked.
        If fMain.Allow(1, Nothing) = False Then Exit Sub

        DLULCancelFlag = False

        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        ' Button1 keeps an arrow cursor and focus so it stays usable while the form shows the wait
        ' cursor.
        With Me.Button1
            .Cursor = Cursors.Arrow
            .Focus()
        End With

        ' Disables the virtual scanner panel and the main tabs so they cannot be used during the
        ' transfer; DLULCleanup enables them again.
        VirtualScanner1.Panel1.Enabled = False
        fMain.TabControl1.Enabled = False
        Application.DoEvents()

        ChangeOperationModeDLUL()

        RadioSpecific.DisplaysOff()

        If CInt(Me.Tag) = 1 Then
            Me.Text = "Download"
            RadioSpecific.DisplayMsg("D/L DATABASE")
        ElseIf CInt(Me.Tag) = 2 Then
            Me.Text = "Upload"
            RadioSpecific.DisplayMsg("U/L DATABASE")
        End If

        Application.DoEvents()

        ' Modes 1, 3 and 4 talk to the radio over the serial port; mode 3 first tells the command
        ' server, with message 4002, which transfer is starting.
        If OperationMode = 1 OrElse OperationMode = 3 OrElse OperationMode = 4 Then

            If OperationMode = 3 Then 'CMD Server
                If CInt(Me.Tag) = 1 Then
                    fMain.TxServer("4002 D/L DATABASE", "")
                ElseIf CInt(Me.Tag) = 2 Then
                    fMain.TxServer("4002 U/L DATABASE", "")
                End If
            End If

            ' Clears the port before the first command, then sends IDF, leaves the menu when
            ' ScannerMode is 30 and mutes audio.
            ClearComPort()

            fMain.TxrxSerialPortDLULModes("IDF" & vbCr)

            If ScannerMode = 30 Then
                RadioSpecific.RS_SendOutOfMenu()
            End If
            fMain.SendAudioMute()

            If RadioSpecific.RS_SendGetTrunk_Takeout_A() Then
                TrunkFlag = True
            End If

        ElseIf OperationMode = 7 Then

            If CInt(Me.Tag) = 1 Then
                fMain.TxrxSerialPortDLULModes("4002 D/L DATABASE")
            ElseIf CInt(Me.Tag) = 2 Then
                fMain.TxrxSerialPortDLULModes("4002 U/L DATABASE")
            End If

            fMain.TxrxSerialPortDLULModes("4000")
            fMain.TxrxSerialPortDLULModes("4001")

            If RadioSpecific.RS_SendGetTrunk_Takeout_A() Then
                TrunkFlag = True
            End If

        End If

    End Sub

    Private Sub DLULCleanup()

        ' The status label shows the result from DLULCancelFlag before the flag is cleared below.
        If DLULCancelFlag = False Then
            If CInt(Me.Tag) = 1 Then
                Label3.Text = "Download Complete"
            ElseIf CInt(Me.Tag) = 2 Then
                Label3.Text = "Upload Complete"
            End If
        Else
            If CInt(Me.Tag) = 1 Then
                Label3.Text = "Download Canceled"
            ElseIf CInt(Me.Tag) = 2 Then
                Label3.Text = "Upload Canceled"
            End If
        End If

        DLULCancelFlag = False

        ' Undoes DLULPrepare in reverse for serial modes: back into the menu for ScannerMode 30,
        ' otherwise out of it, then audio and trunk mode are restored and polling restarts.
        If OperationMode = 1 OrElse OperationMode = 3 OrElse OperationMode = 4 Then 'Serial Port & CMD

            If ScannerMode = 30 Then
                RadioSpecific.RS_SendInMenu()
            Else
                RadioSpecific.RS_SendOutOfMenu()
            End If
            fMain.SendAudioRestore()

            If TrunkFlag Then
                RadioSpecific.RS_SendTrunkMode_A()
            End If

            fMain.TimerPollStart()

        ElseIf OperationMode = 7 Then

            ' Mode 7 ends with code 4006, or 4007 when trunking was active at the start.
            If TrunkFlag = False Then
                fMain.TxrxSerialPortDLULModes("4006")
            Else
                fMain.TxrxSerialPortDLULModes("4007")
            End If

        End If

        ChangeOperationModePoll()

        ' Button1 is hidden and Button2 is shown and focused once the transfer is over.
        With Me.Button1
            .Visible = False
        End With
        With Me.Button2
            .Visible = True
            .Focus()
        End With

        VirtualScanner1.Panel1.Enabled = True
        fMain.TabControl1.Enabled = True

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

        ' Moves the selection away from the current tab and back: index 1 goes to 0 and back to 1,
        ' any other index goes to 1 and back, so selection-change handling runs again for the
        ' original tab.
        Dim tempseltabcntrlr As Integer = DynDB_A.TabControl5.SelectedIndex
        If tempseltabcntrlr = 1 Then
            DynDB_A.TabControl5.SelectedIndex = 0
        Else
            DynDB_A.TabControl5.SelectedIndex = 1
        End If
        DynDB_A.TabControl5.SelectedIndex = tempseltabcntrlr

    End Sub

    Private Sub DLChannels(ByVal starting As Integer, ByVal ending As Integer)

        Dim TReturn As String
        Dim cmd As String
        Dim x As Integer
        Dim z As Integer
        Dim tempsub As Integer

        ' Splits the channel space into blocks: 550 \ 11 = 50 and 1100 \ 11 = 100 channels per
        ' block.
        tempsub = MaxChannels \ 11

        ' One progress step per channel, so the range 1 to 500 gives a maximum of 500.
        ProgressBar1.Maximum = (ending - starting) + 1

        Dim PCADone As Boolean
        Dim PCBDone As Boolean
        Dim PCCDone As Boolean
        Dim PCDDone As Boolean
        Dim PCEDone As Boolean
        Dim PCFDone As Boolean
        Dim PCGDone As Boolean
        Dim PCHDone As Boolean
        Dim PCIDone As Boolean
        Dim PCJDone As Boolean

        For x = starting To ending

            If DLULCancelFlag Then Exit Sub

            If ProgressBar1.Maximum >= (x - starting) + 1 Then
                ProgressBar1.Value = (x - starting) + 1
            End If

            ' Set only when a reply passes the check below; only then is the reply passed to
            ' ProcessRXDL.
            Dim PCDudeDone As Boolean = False

            ' Builds one multi-line request per channel, each line ending in CR; numbers are
            ' padded to three digits, so 7 becomes "007", and channel 1000 is sent as "000".
            cmd = "MA" & x.ToString("000").Replace("1000", "000") & vbCr & "TA C " & x.ToString("000").Replace("1000", "000") & vbCr & "BA C " & x.ToString("000").Replace("1000", "000") & vbCr & "DL" & vbCr & "RM" & vbCr & "ST" & vbCr

            ' Adds "PC" and the block letter for the first channel reached in each block: with 50
            ' per block, channels 1–50 use A and 451–500 use J. Each flag is set once the line is
            ' added, whatever the reply; channels past ten blocks, such as 501–550, get no PC
            ' line.
            Select Case x
                Case ((tempsub * 0) + 1) To (tempsub * 1)
                    If PCADone = False Then
                        cmd += "PC A" & vbCr
                    End If
                    PCADone = True
                Case ((tempsub * 1) + 1) To (tempsub * 2)
                    If PCBDone = False Then
                        cmd += "PC B" & vbCr
                    End If
                    PCBDone = True
                Case ((tempsub * 2) + 1) To (tempsub * 3)
                    If PCCDone = False Then
                        cmd += "PC C" & vbCr
                    End If
                    PCCDone = True
                Case ((tempsub * 3) + 1) To (tempsub * 4)
                    If PCDDone = False Then
                        cmd += "PC D" & vbCr
                    End If
                    PCDDone = True
                Case ((tempsub * 4) + 1) To (tempsub * 5)
                    If PCEDone = False Then
                        cmd += "PC E" & vbCr
                    End If
                    PCEDone = True
                Case ((tempsub * 5) + 1) To (tempsub * 6)
                    If PCFDone = False Then
                        cmd += "PC F" & vbCr
                    End If
                    PCFDone = True
                Case ((tempsub * 6) + 1) To (tempsub * 7)
                    If PCGDone = False Then
                        cmd += "PC G" & vbCr
                    End If
                    PCGDone = True
                Case ((tempsub * 7) + 1) To (tempsub * 8)
                    If PCHDone = False Then
                        cmd += "PC H" & vbCr
                    End If
                    PCHDone = True
                Case ((tempsub * 8) + 1) To (tempsub * 9)
                    If PCIDone = False Then
                        cmd += "PC I" & vbCr
                    End If
                    PCIDone = True
                Case ((tempsub * 9) + 1) To (tempsub * 10)
                    If PCJDone = False Then
                        cmd += "PC J" & vbCr
                    End If
                    PCJDone = True
            End Select

            z = 0

            ' At most three sends; the loop exits right after the third send without checking that
            ' reply, so only the first two replies can be accepted.
            Do
                TReturn = fMain.TxrxSerialPortDLULModes(cmd)
                z += 1
                If z = 3 Then Exit Do
                Application.DoEvents()

                ' A reply is accepted when it starts with "C", has "F" as its sixth character, is
                ' under 101 characters, and holds five or six CRs.
                If (Mid(TReturn, 1, 1) = "C") AndAlso Mid(TReturn, 6, 1) = "F" AndAlso TReturn.Length < 101 AndAlso CountChar(TReturn, vbCr) > 4 AndAlso CountChar(TReturn, vbCr) < 7 Then PCDudeDone = True

            Loop While PCDudeDone = False

            If PCDudeDone Then ProcessRXDL(1, TReturn)

            Label2.Text = "Downloading Channel  " & CStr(x) : Application.DoEvents()

        Next

    End Sub

    Private Sub DLScan()
        Dim TReturn As String
        Dim cmd As String

        Dim x As Integer

        ' Ten scan banks, one progress step each.
        ProgressBar1.Maximum = 10

        ' Codes 65 to 74 are the letters A to J, so the requests run from "TA B A" to "TA B J".
        For x = 65 To 74

            If DLULCancelFlag Then Exit Sub

            If ProgressBar1.Maximum >= (x - 64) Then
                ProgressBar1.Value = (x - 64)
            End If

            Dim PCDudeDone As Boolean = False
            Dim z As Integer

            cmd = "TA B " & Chr(x) & vbCr

            z = 0

            ' Same three-send limit as DLChannels; a reply is accepted when it starts with "TA B"
            ' and is under 24 characters.
            Do
                TReturn = fMain.TxrxSerialPortDLULModes(cmd)
                z += 1
                If z = 3 Then Exit Do
                Application.DoEvents()

                If Mid(TReturn, 1, 4) = "TA B" AndAlso TReturn.Length < 24 Then PCDudeDone = True

            Loop While PCDudeDone = False

            If PCDudeDone Then ProcessRXDL(2, TReturn)

            ' x - 64 turns the letter code into bank number 1 to 10 for the label.
            Label2.Text = "Downloading Scan Bank " & CStr(x - 64) : Application.DoEvents()

        Next

    End Sub

#End Region

End Class
