' Extends DMDataGridView so that one grid class serves several named grids of radio system data,
' and adjusts editing, display and mouse and key handling for each. When an edit box opens, it
' attaches key filters, leave-time formatters and validators chosen by column name. When rows are
' added, it locks and greys the cells that do not apply to the row's system type and radio model.
' Cell formatting turns compact stored strings into readable text, and content clicks open option
' dialogs that write values back in that same stored form. Behaviour branches on the grid's Name
' and Tag and on shared state in Main.DynDB_C, and Option Compare Text makes every = and Select
' Case string test case-insensitive.
Option Compare Text

Imports System.ComponentModel

Public Class MyDataGridView_C
    Inherits DMDataGridView
    ''' <summary>
    ''' Re-entry guard for SetCurrentCellAddressCore: True only while a base call made from that
    ''' override is running.
    ''' </summary>
    Private _reEntrent As Boolean = False
    ''' <summary>
    ''' True while the grid shows the column-resize cursor; OnCellMouseDown then treats a header
    ''' press as the start of a resize, not a column toggle.
    ''' </summary>
    Private _MouseMove As Boolean
    Private _LocationRecursion As Boolean
    ''' <summary>The button of the mouse click being handled; Left outside a click.</summary>
    Private _ClickButton As MouseButtons = MouseButtons.Left

#Region "Single Left Click Edit"
    ''' <summary>
    ''' Passes a change of current cell to the base only when no such change is already running. A
    ''' nested request that arrives while the base call is still working returns True without moving
    ''' the current cell.
    ''' </summary>
    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer,
    ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean,
    ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        Dim Result As Boolean = True
        Try
            ' The flag is set before the base call and cleared after it, so any call the base
            ' makes back into this method during that time takes the skip path.
            If _reEntrent = False Then
                _reEntrent = True
                Result = MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
                _reEntrent = False
            End If
        Catch ex As Exception
            ' Clears the guard when the base call throws, so later cell moves are not blocked.
            ' Result keeps its initial True, so the caller sees success.
            _reEntrent = False

        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Because a DataError handler is attached, the grid does not show its default error dialog;
    ''' the empty body leaves the bad value without any message.
    ''' </summary>
    Private Sub MyDataGridView_B_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Me.DataError
    End Sub

    ''' <summary>
    ''' The grid reuses one editing control across cells, so each time an edit starts the handlers
    ''' are rebuilt to fit the column of the current cell.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles Me.EditingControlShowing
        If e.Control Is Nothing Then
            Return
        End If
        Dim txt As TextBox = TryCast(e.Control, TextBox)
        If txt IsNot Nothing Then
            ' Every filter, formatter and validator is removed first so that handlers from the
            ' column edited before do not stack up on the reused TextBox. Removing a handler that
            ' is not attached does nothing.
            RemoveHandler txt.KeyPress, AddressOf TextBox_KeyPressLegalCharactersOnly
            RemoveHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly
            RemoveHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersOnly
            RemoveHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersDashOnly
            RemoveHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersDashiAFhOnly
            RemoveHandler txt.KeyPress, AddressOf TextBox_NumbersAndDashPeriodOnly
            RemoveHandler txt.KeyPress, AddressOf TextBox_NumbersAndDashPeriodSpaceApostropheOnlyOnly

            RemoveHandler txt.Leave, AddressOf TextBox_LeaveFreq
            RemoveHandler txt.Leave, AddressOf TextBox_LeaveFreqSpacing
            RemoveHandler txt.Leave, AddressOf TextBox_LeaveTGID
            RemoveHandler txt.Leave, AddressOf TextBox_LeaveLatitudeLongitude

            RemoveHandler txt.Validating, AddressOf TextBox_FreqValidating
            RemoveHandler txt.Validating, AddressOf TextBox_LCNValidating

            ' Exactly one column group matches, and it picks the key filter together with any
            ' Leave formatter and Validating check. Columns that match no name keep an unfiltered
            ' text box.
            If Columns(CurrentCell.ColumnIndex).Name = "SystemName" OrElse Columns(CurrentCell.ColumnIndex).Name = "DepartmentName" OrElse Columns(CurrentCell.ColumnIndex).Name = "SiteName" _
            OrElse Columns(CurrentCell.ColumnIndex).Name = "UnitIDName" OrElse Columns(CurrentCell.ColumnIndex).Name = "ChannelName" Then
                AddHandler txt.KeyPress, AddressOf TextBox_KeyPressLegalCharactersOnly  ' Legal path and file name characters only
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "Frequency" OrElse Columns(CurrentCell.ColumnIndex).Name = "LowerFrequency" OrElse Columns(CurrentCell.ColumnIndex).Name = "UpperFrequency" OrElse Columns(CurrentCell.ColumnIndex).Name = "Base" Then
                AddHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly ' No dash or spaces
                AddHandler txt.Leave, AddressOf TextBox_LeaveFreq
                AddHandler txt.Validating, AddressOf TextBox_FreqValidating
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "Spacing" Then
                AddHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly ' No dash or spaces
                AddHandler txt.Leave, AddressOf TextBox_LeaveFreqSpacing   'No validating
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "TGID" Then
                AddHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersDashiAFhOnly  ' Numbers, dash and AlphaNumeric on i-A-F-h
                AddHandler txt.Leave, AddressOf TextBox_LeaveTGID
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "LCN" Then
                AddHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersOnly  ' No period, dash or spaces, numbers only
                AddHandler txt.Validating, AddressOf TextBox_LCNValidating
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "UnitID" Then
                AddHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersDashOnly  ' No period, dash only
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "Latitude1" OrElse Columns(CurrentCell.ColumnIndex).Name = "Latitude2" OrElse Columns(CurrentCell.ColumnIndex).Name = "Longitude1" OrElse Columns(CurrentCell.ColumnIndex).Name = "Longitude2" Then
                ' The key filter is chosen once, when the edit starts, from the DEG/DMS setting.
                ' Text in decimal degrees allows only digits, dash and period, while DMS text also
                ' allows spaces and apostrophes.
                If Main.DynDB_C.ComboBox_TP12_2.Text = "DEG" Then
                    AddHandler txt.KeyPress, AddressOf TextBox_NumbersAndDashPeriodOnly ' Numbers and period only
                Else
                    AddHandler txt.KeyPress, AddressOf TextBox_NumbersAndDashPeriodSpaceApostropheOnlyOnly ' Numbers and period and spaces, dash and apostrophe
                End If
                AddHandler txt.Leave, AddressOf TextBox_LeaveLatitudeLongitude

            End If
        End If

        Dim combo As ComboBox = TryCast(e.Control, ComboBox)
        If combo IsNot Nothing Then
            RemoveHandler combo.DropDownClosed, AddressOf ComboBox_DropDownClosed
            RemoveHandler combo.KeyUp, AddressOf ComboBox_KeyUp

            ' Only these three grids get the combo handlers that push SystemType and QuickKey
            ' changes to the tree. In every other grid a combo only edits the cell.
            If Me.Name = "MyDataGridView_C_TP1_1" OrElse Me.Name = "MyDataGridView_C_TP4_1" OrElse Me.Name = "MyDataGridView_C_TP5_1" Then

                ' Restore normal combo box events

                AddHandler combo.DropDownClosed, AddressOf ComboBox_DropDownClosed
                AddHandler combo.KeyUp, AddressOf ComboBox_KeyUp

            End If

            ' Gives the dropdown editor the grid's default back colour instead of the cell style's
            ' colour, which may be the grey of a locked cell or the row highlight.
            e.CellStyle.BackColor = Me.DefaultCellStyle.BackColor
        End If

    End Sub
    ''' <summary>
    ''' Each key filter below sets e.Handled from a shared helper. A True result stops the character
    ''' from reaching the text box, and a False result lets it through.
    ''' </summary>
    Private Sub TextBox_KeyPressLegalCharactersOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = Common_C.ScannerLegalCharactersOnly_C(e)
    End Sub

    Private Sub TextBox_KeyPressNumbersAndPeriodOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = TextBoxNumbersAndPeriodOnly(e)
    End Sub
    Private Sub TextBox_KeyPressNumbersOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = TextBoxNumbersOnly(e)
    End Sub

    Private Sub TextBox_NumbersAndDashPeriodOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = TextBoxNumbersAndDashPeriodOnly(e)
    End Sub
    Private Sub TextBox_NumbersAndDashPeriodSpaceApostropheOnlyOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = TextBoxNumbersAndDashPeriodSpaceApostropheOnly(e)
    End Sub

    Private Sub TextBox_KeyPressNumbersDashiAFhOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = TextBoxNumbersDashiAFhOnly(e)
    End Sub
    Private Sub TextBox_KeyPressNumbersDashOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = TextBoxNumbersAndDashOnly(e)
    End Sub

#Region "Validating Leave"

    ''' <summary>
    ''' Commits the formatted frequency to both the edit box and the cell. Writing the cell directly
    ''' keeps the value even if the edit box text is later replaced.
    ''' </summary>
    Private Sub TextBox_LeaveFreq(sender As Object, e As EventArgs)
        Dim TB As TextBox
        TB = CType(sender, TextBox)
        ' Surrounding spaces are trimmed before formatting, so text such as " 155.5 " is handled
        ' like "155.5".
        TB.Text = FormatFreq3_C(TB.Text.Trim)
        Me.CurrentCell.Value = TB.Text
    End Sub

    Private Sub TextBox_LeaveFreqSpacing(sender As Object, e As EventArgs)
        Dim TB As TextBox
        TB = DirectCast(sender, TextBox)
        TB.Text = Main.DynDB_C.FormatSpaceFreq2_C(TB.Text.Trim)
        Me.CurrentCell.Value = TB.Text
    End Sub

    ''' <summary>
    ''' Converts a talk group ID according to the grid's Tag. Any other Tag, or no Tag, commits the
    ''' typed text unchanged and untrimmed.
    ''' </summary>
    Private Sub TextBox_LeaveTGID(sender As Object, e As EventArgs)
        Dim TB As TextBox
        TB = DirectCast(sender, TextBox)
        If Not Me.Tag Is Nothing Then
            ' The comparisons are case-insensitive, so a Tag of "LTR" also takes the Ltr branch.
            Select Case CStr(Me.Tag)
                Case "Ltr"
                    TB.Text = FormatTGID_LTR(TB.Text)
                Case "Nxdn NEXEDGE"
                    TB.Text = Convert_IDAS_To_NEXEDGE(TB.Text)
                Case "Nxdn IDAS"
                    TB.Text = Convert_NEXEDGE_To_IDAS(TB.Text)
            End Select
        End If
        Me.CurrentCell.Value = TB.Text

    End Sub

    ''' <summary>
    ''' Normalises a coordinate to six decimal places of degrees and then range-checks it for the
    ''' column being edited.
    ''' </summary>
    Private Sub TextBox_LeaveLatitudeLongitude(sender As Object, e As EventArgs)
        Dim TB As TextBox
        TB = DirectCast(sender, TextBox)
        TB.Text = TB.Text.Trim

        Dim Deg As Double
        If Main.DynDB_C.ComboBox_TP12_2.Text = "DEG" Then
            ' In DEG mode, text that is not numeric leaves Deg at 0, so "abc" becomes "0.000000".
            ' In DMS mode every entry goes through ConvertDMStoDEG2 first.
            If IsNumericStr(TB.Text) Then
                Deg = CDbl(TB.Text)
            End If
        Else
            Deg = CDbl(ConvertDMStoDEG2(TB.Text))
        End If
        ' Formatting comes before the range check. For example, 95 in a Latitude column becomes
        ' "95.000000", fails the -90 to 90 check, shows the message, and is reset to "0.000000".
        TB.Text = Deg.ToString("F6")
        Select Case Me.Columns(Me.CurrentCell.ColumnIndex).Name
            Case "Latitude1", "Latitude2"
                If Deg > 90 OrElse Deg < -90 Then
                    Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                    TB.Text = "0.000000"
                End If
            Case "Longitude1", "Longitude2"
                If Deg > 180 OrElse Deg < -180 Then
                    Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                    TB.Text = "0.000000"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Checks a frequency when the edit box is about to lose focus. If ValidateFrequency rejects
    ''' it, the range message is shown and focus goes back to the box.
    ''' </summary>
    Private Sub TextBox_FreqValidating(sender As Object, e As CancelEventArgs)
        Dim TB As TextBox
        TB = DirectCast(sender, TextBox)
        If Not ValidateFrequency(TB.Text) Then
            Message(Me, MessageFrequencyRange(), False)
            TB.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only grids tagged "Nxdn" check LCNs. The allowed range is 0 to 1023 inclusive, and
    ''' non-numeric text gets the same message, so an empty box also triggers it.
    ''' </summary>
    Private Sub TextBox_LCNValidating(sender As Object, e As CancelEventArgs)
        If Not Me.Tag Is Nothing AndAlso CStr(Me.Tag) = "Nxdn" Then
            Dim TB As TextBox = CType(sender, TextBox)
            If IsNumericStr(TB.Text) Then
                Dim IntValue As Integer = CInt(TB.Text)
                If IntValue < 0 OrElse IntValue > 1023 Then
                    Message(Me, "LCN Out Of Range On NXDN System" & vbCr & vbCr & "LCN = 0 - 1023", False)
                    TB.Focus()
                End If
            Else
                Message(Me, "LCN Out Of Range On NXDN System" & vbCr & vbCr & "LCN = 0 - 1023", False)
                TB.Focus()
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs on RowsAdded and styles each added row from e.RowIndex. It greys out cells that do not apply to
    ''' that row's system type and radio model.
    ''' </summary>
    Private Sub Me_DataBindingComplete(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles Me.RowsAdded
        ' A single grey is used for every locked cell. Back colour and selection colour both use
        ' it, so a locked cell looks the same whether or not it is selected.
        Dim BackColor As Color

        BackColor = DMColors.GridBackColorGray

        Dim DGVR As DataGridViewRow
        ' RowsAdded can report a block of rows. For example, RowIndex 4 with RowCount 3 styles
        ' rows 4, 5 and 6.
        For RowIdx As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
        DGVR = DirectCast(Me.Rows(RowIdx), DataGridViewRow)

        If Me.Name = "MyDataGridView_C_TP1_1" Then
            ' The dark-mode defaults apply to the whole grid. They are set again for each added
            ' row, with the font keeping its current size and taking only the new family name.
            If Main.IsDarkMode Then
                Me.DefaultCellStyle.BackColor = DMColors.Background
                Me.DefaultCellStyle.ForeColor = DMColors.Text
                If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                    Me.DefaultCellStyle.Font = New Font(DarkMode.DMFont, Me.DefaultCellStyle.Font.Size)
                End If
            End If

            ' Each flag set to True marks a column that does not apply to this row. Flag works the
            ' other way: it is True when the system type matches one of the trunked types listed
            ' below.
            Dim IDSearch As Boolean = False
            Dim EmergencyAlert As Boolean = False
            Dim EmergencyAlertLight As Boolean = False
            Dim SBit As Boolean = False
            Dim NAC As Boolean = False
            Dim PriorityIDScan As Boolean = False
            Dim EndCode As Boolean = False
            Dim AnalogAGC As Boolean = False
            Dim DigitalAGC As Boolean = False
            Dim DigitalWaitingTime As Boolean = False
            Dim DigitalThresholdMode As Boolean = False
            Dim DigitalThresholdLevel As Boolean = False
            Dim TGIDFormat As Boolean = False
            Dim Flag As Boolean = False

            ' A system type that matches no case leaves every flag False. That row then gets only
            ' its SystemType cell locked, the same as Conventional.
            Select Case DGVR.Cells("SystemType").Value.ToString
                Case "Conventional"
                    IDSearch = True
                    EmergencyAlert = True
                    EmergencyAlertLight = True
                    SBit = True
                    NAC = True
                    PriorityIDScan = True
                    EndCode = True
                    TGIDFormat = True
                    ' On the listed radio models, extra AGC and threshold columns are locked for
                    ' conventional rows. On other models those columns stay editable.
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2, Main.RadioType.BCD996XT, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.USDS100
                            AnalogAGC = True
                            DigitalAGC = True
                            DigitalThresholdMode = True
                            DigitalThresholdLevel = True
                    End Select
                    Flag = False
                Case "P25 Trunk"
                    EmergencyAlert = True
                    EmergencyAlertLight = True
                    SBit = True
                    NAC = True
                    EndCode = True
                    AnalogAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2, Main.RadioType.BCD996XT, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.USDS100
                            DigitalAGC = True
                    End Select
                    Flag = True
                Case "P25 X2-TDMA"
                    EmergencyAlert = True
                    EmergencyAlertLight = True
                    SBit = True
                    NAC = True
                    EndCode = True
                    AnalogAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2, Main.RadioType.BCD996XT, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.USDS100
                            DigitalAGC = True
                    End Select
                    Flag = True
                Case "P25 One Frequency"
                    EmergencyAlert = True
                    EmergencyAlertLight = True
                    SBit = True
                    PriorityIDScan = True
                    EndCode = True
                    AnalogAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2, Main.RadioType.BCD996XT, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.USDS100
                            DigitalAGC = True
                            NAC = True
                    End Select
                    Flag = True
                Case "Motorola"
                    NAC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2, Main.RadioType.BCD996XT, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.USDS100
                            DigitalAGC = True
                            AnalogAGC = True
                    End Select
                    Flag = True
                Case "MotoTRBO"
                    SBit = True
                    NAC = True
                    EndCode = True
                    AnalogAGC = True
                    DigitalAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Flag = True
                Case "DMR One Frequency"
                    SBit = True
                    NAC = True
                    PriorityIDScan = True
                    EndCode = True
                    AnalogAGC = True
                    DigitalAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Flag = True
                Case "EDACS"
                    SBit = True
                    NAC = True
                    EndCode = True
                    DigitalAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2, Main.RadioType.BCD996XT, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.USDS100
                            AnalogAGC = True
                    End Select
                    Flag = True
                Case "LTR"
                    EmergencyAlert = True
                    EmergencyAlertLight = True
                    SBit = True
                    NAC = True
                    EndCode = True
                    DigitalAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2, Main.RadioType.BCD996XT, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.USDS100
                            AnalogAGC = True
                    End Select
                    Flag = True
                Case "NXDN Trunk"
                    SBit = True
                    NAC = True
                    EndCode = True
                    AnalogAGC = True
                    DigitalAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    Flag = True
                Case "NXDN One Frequency"
                    SBit = True
                    NAC = True
                    PriorityIDScan = True
                    EndCode = True
                    AnalogAGC = True
                    DigitalAGC = True
                    DigitalWaitingTime = True
                    DigitalThresholdMode = True
                    DigitalThresholdLevel = True
                    TGIDFormat = True
                    Flag = True
            End Select
            ' Conventional rows and unknown types cannot change their system type here.
            ' SelectionForeColor is kept at the default text colour so that the locked name stays
            ' readable.
            If Not Flag Then
                ' Putting a plain text cell in place of the column's cell removes any dropdown or
                ' button behaviour for this row only, and the rest of the column keeps its cell
                ' type.
                DGVR.Cells("SystemType") = New DataGridViewTextBoxCell
                DGVR.Cells("SystemType").ReadOnly = True
                DGVR.Cells("SystemType").Style.BackColor = BackColor
                DGVR.Cells("SystemType").Style.SelectionBackColor = BackColor
                DGVR.Cells("SystemType").Style.SelectionForeColor = Me.DefaultCellStyle.ForeColor
            End If
            ' IDSearch is greyed and made read-only, but its fore colour is left alone, so its
            ' value stays visible, unlike the columns below.
            If IDSearch Then
                DGVR.Cells("IDSearch") = New DataGridViewTextBoxCell
                DGVR.Cells("IDSearch").ReadOnly = True
                DGVR.Cells("IDSearch").Style.BackColor = BackColor
                DGVR.Cells("IDSearch").Style.SelectionBackColor = BackColor
            End If
            If EmergencyAlert Then
                DGVR.Cells("EmergencyAlert") = New DataGridViewTextBoxCell
                DGVR.Cells("EmergencyAlert").ReadOnly = True
                DGVR.Cells("EmergencyAlert").Style.BackColor = BackColor
                ' Setting the fore colour to the back colour hides the stored value, so a column
                ' that does not apply looks empty while its data is kept.
                DGVR.Cells("EmergencyAlert").Style.ForeColor = BackColor
                DGVR.Cells("EmergencyAlert").Style.SelectionBackColor = BackColor
                DGVR.Cells("EmergencyAlert").Style.SelectionForeColor = BackColor
            End If
            If EmergencyAlertLight Then
                DGVR.Cells("EmergencyAlertLight") = New DataGridViewTextBoxCell
                DGVR.Cells("EmergencyAlertLight").ReadOnly = True
                DGVR.Cells("EmergencyAlertLight").Style.BackColor = BackColor
                DGVR.Cells("EmergencyAlertLight").Style.ForeColor = BackColor
                DGVR.Cells("EmergencyAlertLight").Style.SelectionBackColor = BackColor
                DGVR.Cells("EmergencyAlertLight").Style.SelectionForeColor = BackColor
            End If
            If SBit Then
                DGVR.Cells("SBit") = New DataGridViewTextBoxCell
                DGVR.Cells("SBit").ReadOnly = True
                DGVR.Cells("SBit").Style.BackColor = BackColor
                DGVR.Cells("SBit").Style.ForeColor = BackColor
                DGVR.Cells("SBit").Style.SelectionBackColor = BackColor
                DGVR.Cells("SBit").Style.SelectionForeColor = BackColor
            End If
            If NAC Then
                DGVR.Cells("P25NAC") = New DataGridViewTextBoxCell
                DGVR.Cells("P25NAC").ReadOnly = True
                DGVR.Cells("P25NAC").Style.BackColor = BackColor
                DGVR.Cells("P25NAC").Style.ForeColor = BackColor
                DGVR.Cells("P25NAC").Style.SelectionBackColor = BackColor
                DGVR.Cells("P25NAC").Style.SelectionForeColor = BackColor
            End If
            If PriorityIDScan Then
                DGVR.Cells("PriorityIDScan") = New DataGridViewTextBoxCell
                DGVR.Cells("PriorityIDScan").ReadOnly = True
                DGVR.Cells("PriorityIDScan").Style.BackColor = BackColor
                DGVR.Cells("PriorityIDScan").Style.ForeColor = BackColor
                DGVR.Cells("PriorityIDScan").Style.SelectionBackColor = BackColor
                DGVR.Cells("PriorityIDScan").Style.SelectionForeColor = BackColor
            End If
            If EndCode Then
                DGVR.Cells("EndCode") = New DataGridViewTextBoxCell
                DGVR.Cells("EndCode").ReadOnly = True
                DGVR.Cells("EndCode").Style.BackColor = BackColor
                DGVR.Cells("EndCode").Style.ForeColor = BackColor
                DGVR.Cells("EndCode").Style.SelectionBackColor = BackColor
                DGVR.Cells("EndCode").Style.SelectionForeColor = BackColor
            End If
            If AnalogAGC Then
                DGVR.Cells("AnalogAGC") = New DataGridViewTextBoxCell
                DGVR.Cells("AnalogAGC").ReadOnly = True
                DGVR.Cells("AnalogAGC").Style.BackColor = BackColor
                DGVR.Cells("AnalogAGC").Style.ForeColor = BackColor
                DGVR.Cells("AnalogAGC").Style.SelectionBackColor = BackColor
                DGVR.Cells("AnalogAGC").Style.SelectionForeColor = BackColor
            End If
            If DigitalAGC Then
                DGVR.Cells("DigitalAGC") = New DataGridViewTextBoxCell
                DGVR.Cells("DigitalAGC").ReadOnly = True
                DGVR.Cells("DigitalAGC").Style.BackColor = BackColor
                DGVR.Cells("DigitalAGC").Style.ForeColor = BackColor
                DGVR.Cells("DigitalAGC").Style.SelectionBackColor = BackColor
                DGVR.Cells("DigitalAGC").Style.SelectionForeColor = BackColor
            End If
            If DigitalWaitingTime Then
                DGVR.Cells("DigitalWaitingTime") = New DataGridViewTextBoxCell
                DGVR.Cells("DigitalWaitingTime").ReadOnly = True
                DGVR.Cells("DigitalWaitingTime").Style.BackColor = BackColor
                DGVR.Cells("DigitalWaitingTime").Style.ForeColor = BackColor
                DGVR.Cells("DigitalWaitingTime").Style.SelectionBackColor = BackColor
                DGVR.Cells("DigitalWaitingTime").Style.SelectionForeColor = BackColor
            End If
            If DigitalThresholdMode Then
                DGVR.Cells("DigitalThresholdMode") = New DataGridViewTextBoxCell
                DGVR.Cells("DigitalThresholdMode").ReadOnly = True
                DGVR.Cells("DigitalThresholdMode").Style.BackColor = BackColor
                DGVR.Cells("DigitalThresholdMode").Style.ForeColor = BackColor
                DGVR.Cells("DigitalThresholdMode").Style.SelectionBackColor = BackColor
                DGVR.Cells("DigitalThresholdMode").Style.SelectionForeColor = BackColor
            End If
            If DigitalThresholdLevel Then
                DGVR.Cells("DigitalThresholdLevel") = New DataGridViewTextBoxCell
                DGVR.Cells("DigitalThresholdLevel").ReadOnly = True
                DGVR.Cells("DigitalThresholdLevel").Style.BackColor = BackColor
                DGVR.Cells("DigitalThresholdLevel").Style.ForeColor = BackColor
                DGVR.Cells("DigitalThresholdLevel").Style.SelectionBackColor = BackColor
                DGVR.Cells("DigitalThresholdLevel").Style.SelectionForeColor = BackColor
            End If
            If TGIDFormat Then
                DGVR.Cells("TGIDFormat") = New DataGridViewTextBoxCell
                DGVR.Cells("TGIDFormat").ReadOnly = True
                DGVR.Cells("TGIDFormat").Style.BackColor = BackColor
                DGVR.Cells("TGIDFormat").Style.ForeColor = BackColor
                DGVR.Cells("TGIDFormat").Style.SelectionBackColor = BackColor
                DGVR.Cells("TGIDFormat").Style.SelectionForeColor = BackColor
            End If
        End If


        ' In this grid, a Tag of "P25X2_TDMA" locks and hides the Type column for every added row.
        If Me.Name = "MyDataGridView_C_TP10_1" Then
            If Not Me.Tag Is Nothing AndAlso Me.Tag.ToString = "P25X2_TDMA" Then
                DGVR.Cells("Type") = New DataGridViewTextBoxCell
                DGVR.Cells("Type").ReadOnly = True
                DGVR.Cells("Type").Style.BackColor = BackColor
                DGVR.Cells("Type").Style.ForeColor = BackColor
                DGVR.Cells("Type").Style.SelectionBackColor = BackColor
                DGVR.Cells("Type").Style.SelectionForeColor = BackColor
            End If
        End If
        Next

    End Sub

    ''' <summary>
    ''' Changes only the displayed text. Stored cell values keep their compact forms, and a null
    ''' value is shown as it is.
    ''' </summary>
    Private Sub MyDataGridView_C_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Me.CellFormatting
        Dim StrTemp As String
        If e.Value Is Nothing Then
            Exit Sub
        End If
        Select Case Me.Columns(e.ColumnIndex).Name
            ' The stored value is "tone,level": "2,5" shows as "Tone=2 / Level=5", "Off,3" shows
            ' as "Off", and a value without a comma shows as empty.
            Case "EmergencyAlert", "AlertTone"
                Dim Value() As String = e.Value.ToString.Split(CChar(","))
                If Value.Length > 1 Then
                    If Value(0) = "Off" Then
                        StrTemp = "Off"
                    Else
                        StrTemp = "Tone=" & Value(0) & " / " & "Level=" & Value(1)
                    End If
                Else
                    StrTemp = String.Empty
                End If
                e.Value = StrTemp
            Case "EmergencyAlertLight", "AlertLight"
                ' Editable alert-light cells keep their raw text. Only read-only cells, such as
                ' those replaced by plain text cells in rows where they do not apply, are
                ' reformatted.
                If Not Me.Item(e.ColumnIndex, e.RowIndex).ReadOnly Then
                    Exit Sub
                End If
                Dim Value() As String = e.Value.ToString.Split(CChar(","))
                If Value.Length > 1 Then
                    If Value(0) = "Off" Then
                        StrTemp = "Off"
                    Else
                        StrTemp = Value(0) & " / " & Value(1)
                    End If
                Else
                    StrTemp = String.Empty
                End If
                e.Value = StrTemp
            Case "AudioType"
                ' Only the conventional channels grid rewrites AudioType. In other grids the
                ' stored text is displayed as it is.
                If Me.Name = "MyDataGridView_C_TP15_1" Then
                    Dim AudioTypeReadable As String = String.Empty
                    Dim AudioType As String = e.Value.ToString
                    If AudioType.Trim = String.Empty Then
                        AudioTypeReadable = "All"    'Aux only
                    ElseIf AudioType = "TONE=Srch" Then
                        AudioTypeReadable = "CTCSS/DCS Search"
                    ElseIf AudioType = "NAC=Srch" Then
                        AudioTypeReadable = "Digital Search"
                    ElseIf AudioType.StartsWith("TONE=C") AndAlso AudioType.Contains(",L=On") Then
                        ' For example, "TONE=C100.0,L=On" shows as "CTCSS 100.0Hz L/O", and
                        ' "TONE=D023" shows as "DCS 023".
                        AudioTypeReadable = AudioType.Replace("TONE=C", "CTCSS ").Replace(",L=On", String.Empty) & "Hz L/O"
                    ElseIf AudioType.StartsWith("TONE=C") Then
                        AudioTypeReadable = AudioType.Replace("TONE=C", "CTCSS ") & "Hz"
                    ElseIf AudioType.StartsWith("TONE=D") AndAlso AudioType.Contains(",L=On") Then
                        AudioTypeReadable = AudioType.Replace("TONE=D", "DCS ").Replace(",L=On", String.Empty) & " L/O"
                    ElseIf AudioType.StartsWith("TONE=D") Then
                        AudioTypeReadable = AudioType.Replace("TONE=D", "DCS ")
                    ElseIf AudioType.StartsWith("NAC=") Then
                        ' NAC values are padded to three characters, so "NAC=5" shows as "NAC 005"
                        ' and "NAC=F7" shows as "NAC 0F7".
                        AudioTypeReadable = "NAC " & AudioType.Replace("NAC=", String.Empty).PadLeft(3, CChar("0"))
                    ElseIf AudioType.StartsWith("ColorCode=") Then
                        AudioTypeReadable = AudioType.Replace("ColorCode=", "Color Code ")
                    ElseIf AudioType.StartsWith("Area=") Then
                        AudioTypeReadable = AudioType.Replace("Area=", "Area ")
                    ElseIf AudioType.StartsWith("RAN=") Then
                        AudioTypeReadable = AudioType.Replace("RAN=", "RAN ")
                    ElseIf AudioType.StartsWith("CommonId=") Then
                        AudioTypeReadable = AudioType.Replace("CommonId=", "Common ID ")
                    End If
                    ' Any form not recognised above, or one that maps to blank text, is shown as
                    ' "Search".
                    If AudioTypeReadable.Trim = String.Empty Then
                        AudioTypeReadable = "Search"
                    End If
                    e.Value = AudioTypeReadable
                End If
            Case "TGID"
                Exit Sub ' Causes flag "*" to disappear
            ' In DEG mode, a value with no space is taken as decimal degrees, with non-numeric
            ' text shown as 0.000000, and a value with a space is converted from DMS. Either way
            ' it shows with six decimals.
            Case "Latitude1", "Latitude2", "Longitude1", "Longitude2"
                If Main.DynDB_C.ComboBox_TP12_2.Text = "DEG" Then
                    If Not e.Value.ToString.Trim.Contains(" ") Then
                        Dim Deg As Double = 0
                        If IsNumericStr(e.Value.ToString.Trim) Then
                            Deg = CDbl(e.Value.ToString.Trim)
                        End If
                        StrTemp = Deg.ToString("F6")
                        e.Value = StrTemp
                    Else
                        StrTemp = CDbl(ConvertDMStoDEG2(e.Value.ToString.Trim)).ToString("F6")
                        e.Value = StrTemp
                    End If
                Else
                    ' In DMS mode, the value goes through decimal degrees and back to DMS, so a
                    ' value stored in either form is displayed as DMS.
                    StrTemp = CDbl(ConvertDMStoDEG2(e.Value.ToString.Trim)).ToString("F6")
                    e.Value = ConvertDEGtoDMS2(StrTemp)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Mono raises CellContentClick for a click of any button, Windows for the left one only: the
    ''' button is kept while the click is handled, and only the left one's content click is raised.
    ''' </summary>
    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        ' Records which button caused this click so that OnCellContentClick, which the base raises
        ' during this call, can check it.
        _ClickButton = e.Button
        Try
            MyBase.OnMouseClick(e)
        Finally
            ' Reset to Left even if a handler throws, so that content clicks raised outside a
            ' mouse click still see Left and pass the check.
            _ClickButton = MouseButtons.Left
        End Try
    End Sub

    ''' <summary>
    ''' Content clicks from the right or middle button are dropped here, so CellContentClick
    ''' handlers run only for left clicks and for non-mouse triggers.
    ''' </summary>
    Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
        If _ClickButton = MouseButtons.Left Then MyBase.OnCellContentClick(e)
    End Sub

    ' Combo Box Column Click Event
    Private Sub MyDataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellContentClick
        ' Header cells report an index of -1 and have no value to edit.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then
            Exit Sub
        End If
        Dim StrTemp As String
        Select Case Me.Columns(e.ColumnIndex).Name
            Case "EmergencyAlert"
                ' The dialog receives the current "tone,level" value through its Tag. Nothing
                ' changes unless it returns OK.
                Dim EA As New FrmEmergAlert_C_D()
                EA.Text = "Emergency Alert Option"
                EA.Tag = Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                If EA.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    ' The new value is stored in the same comma-separated form that CellFormatting
                    ' splits for display.
                    StrTemp = EA.ComboBox1.Text & "," & EA.ComboBox2.Text
                    Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = StrTemp
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly after each use.
                EA.Close()
                EA.Dispose()
                EA = Nothing
            Case "EmergencyAlertLight"
                Dim EA As New FrmEmergAlert_C_D()
                EA.Text = "Emergency Alert Light Option"
                EA.Tag = Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                If EA.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    StrTemp = EA.ComboBox1.Text & "," & EA.ComboBox2.Text
                    Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = StrTemp
                End If
                EA.Close()
                EA.Dispose()
                EA = Nothing
            Case "AlertTone"
                Dim EA As New FrmEmergAlert_C_D()
                EA.Text = "Alert Tone Option"
                EA.Tag = Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                If EA.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    StrTemp = EA.ComboBox1.Text & "," & EA.ComboBox2.Text
                    Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = StrTemp
                End If
                EA.Close()
                EA.Dispose()
                EA = Nothing
            Case "AlertLight"
                Dim EA As New FrmEmergAlert_C_D()
                EA.Text = "Alert Light Option"
                EA.Tag = Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                If EA.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    StrTemp = EA.ComboBox1.Text & "," & EA.ComboBox2.Text
                    Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = StrTemp
                End If
                EA.Close()
                EA.Dispose()
                EA = Nothing
            Case "AudioType"
                ' Only the conventional channels' grid holds an audio option; a talk group's audio type is no tone.
                If Me.Name <> "MyDataGridView_C_TP15_1" Then Exit Sub
                ' The audio dialog receives the stored AudioType through its Tag and, on OK,
                ' writes a new stored string built from the choice in ComboBox1.
                Dim AT As New FrmAudioOption_C()
                AT.Tag = Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                If AT.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    Dim AudioTypeNew As String = String.Empty
                    Select Case AT.ComboBox1.SelectedIndex
                        Case 0
                            AudioTypeNew = String.Empty     'Aux only
                        Case 1  'CTCSS/DCS
                            If AT.ComboBox2.SelectedIndex = 0 Then
                                AudioTypeNew = "TONE=Srch"
                            Else
                                ' The display form is converted back to the stored one, so "CTCSS
                                ' 100.0Hz" becomes "TONE=C100.0", and a ticked CheckBox1 adds
                                ' ",L=On".
                                AudioTypeNew = AT.ComboBox2.Text.Replace("CTCSS ", "TONE=C").Replace("DCS ", "TONE=D").Replace("Hz", String.Empty)
                                If AT.CheckBox1.Checked Then
                                    AudioTypeNew &= ",L=On"
                                End If
                            End If
                        Case 2  'Digital
                            If AT.RadioButton1.Checked Then
                                AudioTypeNew = "NAC=Srch"
                            ElseIf AT.RadioButton2.Checked Then
                                ' "NAC 000" is handled separately because trimming its leading
                                ' zeros would leave "NAC=" with no number.
                                If AT.ComboBox3.Text = "NAC 000" Then
                                    AudioTypeNew = "NAC=0"
                                Else
                                    ' Leading zeros are dropped, so "NAC 0F7" is stored as
                                    ' "NAC=F7", and CellFormatting pads it back to "NAC 0F7".
                                    AudioTypeNew = "NAC=" & AT.ComboBox3.Text.Replace("NAC ", String.Empty).TrimStart(CChar("0"))
                                End If
                            ElseIf AT.RadioButton3.Checked Then
                                AudioTypeNew = AT.ComboBox4.Text.Replace("Color Code ", "ColorCode=")
                            ElseIf AT.RadioButton4.Checked Then
                                AudioTypeNew = AT.ComboBox5.Text.Replace("Area ", "Area=")
                            ElseIf AT.RadioButton5.Checked Then
                                AudioTypeNew = AT.ComboBox6.Text.Replace("RAN ", "RAN=")
                            ElseIf AT.RadioButton6.Checked Then
                                AudioTypeNew = AT.ComboBox7.Text.Replace("Common ID ", "CommonId=")
                            End If
                        ' Any other selection, or none, stores an empty string, which is displayed
                        ' as "All".
                        Case Else
                    End Select
                    StrTemp = AudioTypeNew
                    Me.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = StrTemp
                End If
                AT.Close()
                AT.Dispose()
                AT = Nothing

        End Select
    End Sub

    ''' <summary>
    ''' Every row is visited on each selection change, so the cost grows with the number of rows.
    ''' </summary>
    Private Sub MyDataGridView_C_SelectionChanged(sender As Object, e As EventArgs) Handles Me.SelectionChanged
        ' To prevent the green highlight showing when the grid losses focus
        For Each row As DataGridViewRow In Me.Rows
            ' Setting the row colour to Nothing makes it Color.Empty, so the row falls back to the
            ' grid's default style. This leaves only the current row highlighted.
            row.DefaultCellStyle.BackColor = Nothing
        Next

        If CurrentRow IsNot Nothing Then
            CurrentRow.DefaultCellStyle.BackColor = DMColors.GridTreeHighLightLight
        End If
    End Sub

    ' Added on 6-21-21 to make column history header cells clickable
    Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)
        ' Grid TP12_1 skips all of the custom handling and goes straight to the base behaviour.
        If Me.Name <> "MyDataGridView_C_TP12_1" Then

            Try

                If e.Button <> MouseButtons.Right Then

                    If e.ColumnIndex > -1 Then

                        ' Only One Column Selection At A Time
                        For i = 0 To Me.SelectedCells.Count - 1
                            ' If any selected cell lies in neither the clicked column nor the
                            ' clicked row, the whole selection is cleared, so one press cannot add
                            ' to a selection elsewhere.
                            If e.ColumnIndex <> Me.SelectedCells(i).ColumnIndex AndAlso e.RowIndex <> Me.SelectedCells(i).RowIndex Then
                                Me.ClearSelection()

                                Exit For

                            End If

                        Next

                    End If

                    ' A press on the top-left corner cell clears the selection and returns without
                    ' the base call, so the base's handling of that cell does not run.
                    If e.RowIndex = -1 AndAlso e.ColumnIndex = -1 Then

                        Me.ClearSelection()
                        Exit Sub

                    ElseIf e.RowIndex = -1 AndAlso Not _MouseMove Then  ' Column header cell clicked
                        ' Pending edits are finished before the column selection changes. Because
                        ' this path returns without calling the base, the base's own header-click
                        ' handling does not run.
                        Main.DynDB_C.FinishEdits()

                        If e.ColumnIndex < Me.Columns.Count Then

                            ' Each header press toggles its column, so pressing the same header
                            ' twice deselects it. Presses while the resize cursor is shown skip
                            ' this branch and reach the base.
                            Me.Columns(e.ColumnIndex).Selected = Not Me.Columns(e.ColumnIndex).Selected

                        End If
                        Exit Sub

                    End If

                ElseIf e.Button = MouseButtons.Right Then

                    ' A right press on a column header clears the selection and finishes edits,
                    ' and then the base still handles the press.
                    If e.RowIndex = -1 Then

                        Me.ClearSelection()

                        Main.DynDB_C.FinishEdits()

                    End If

                End If

            Catch ex As Exception

            End Try
        End If

        ' Exceptions from the base mouse handling are caught here so that a failing press does not
        ' reach the caller.
        Try
            MyBase.OnCellMouseDown(e)
        Catch ex As Exception
        End Try
    End Sub

    ' Prevent bug where left clicking and dragging to change column width also selects the column and changes the cursor.
    Private Sub MyDataGridView_C_CursorChanged(sender As Object, e As EventArgs) Handles Me.CursorChanged
        ' The grid switches to the SizeWE cursor while the pointer is over a column border, so
        ' this flag follows whether a resize drag can start.
        If Me.Cursor = Cursors.SizeWE Then
            _MouseMove = True
        Else
            _MouseMove = False
        End If

    End Sub

    Private Sub MyDataGridView_C_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.A AndAlso e.Modifiers = Keys.Control Then
            e.SuppressKeyPress = True    ' Suppresses the sound from when ctrl+A pressed, but if row is text or entry box then keeps highlighting in that box
        End If

    End Sub

    ''' <summary>
    ''' Shift+Space is passed to ProcessSpaceKey as a plain Space without the Shift. Every other key
    ''' goes to the base handling unchanged.
    ''' </summary>
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If e.KeyData = (Keys.Space Or Keys.Shift) Then
            Return ProcessSpaceKey(Keys.Space)
        Else
            Return MyBase.ProcessDataGridViewKey(e)
        End If

    End Function

#End Region
#Region "Tree View Combo Box Column"
    ''' <summary>
    ''' Each key release in the combo runs the same commit path as closing the dropdown, so a choice
    ''' made with the keyboard is also applied.
    ''' </summary>
    Private Sub ComboBox_KeyUp(sender As Object, e As KeyEventArgs)
        ComboBox_DropDownClosed(sender, Nothing)
    End Sub
    ' ***** Modify the Tree View if the ComboBox changes in the grid ******
    Private Sub ComboBox_DropDownClosed(sender As Object, e As EventArgs)
        Try
            ' Only the SystemType and QuickKey columns react. Any exception in this handler,
            ' including one raised by an empty cell value, is caught and ignored.
            If Me.Columns(Me.CurrentCell.ColumnIndex).Name = "SystemType" Then

                Dim CB As ComboBox

                CB = DirectCast(sender, ComboBox)

                ' Under Option Compare Text this test ignores case, so a choice that differs only
                ' in letter case is not treated as a change.
                If Not Me.CurrentCell.Value.ToString = CB.Text Then

                    ' ChangeSystemType gets the old and the new type. When it returns False, the
                    ' edit is cancelled and the cell keeps its old type.
                    Dim Result As Boolean = Main.DynDB_C.ChangeSystemType(Me.CurrentCell.Value.ToString, CB.Text)

                    If Result = False Then
                        Me.CancelEdit()
                    Else
                        Me.CurrentCell.Value = CB.Text
                    End If

                    Main.DynDB_C.FinishEdits()

                End If

            ElseIf Me.Columns(Me.CurrentCell.ColumnIndex).Name = "QuickKey" Then

                Dim CB As ComboBox

                CB = DirectCast(sender, ComboBox)

                If Not Me.CurrentCell.Value.ToString = CB.Text Then

                    ' A QuickKey change is written straight to the cell, and the tree is then
                    ' redrawn so that it shows the new key before focus returns to the grid.
                    Me.CurrentCell.Value = CB.Text

                    Main.DynDB_C.FinishEdits()
                    Main.DynDB_C.TreeView101.Refresh()
                    Me.Focus()

                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
