' Customizes a data grid for editing rows of several named tables. When a cell editor opens, it
' picks keystroke filters and leave and validation handlers by the current column's name. For the
' grids named DataGridView101, DataGridView301 and DataGridView1101, it makes dependent cells
' read-only and gray whenever rows are added or a combo box choice closes, based on the AudioType,
' AlertTone and AlertColor values. For DataGridView1202 it tracks the TGID in column 2 across
' edits and row removal, and passes each change to Main.DynDB_B. Option Compare Text makes every =
' , <> and Select Case string test here case-insensitive, so "off" matches "Off".
Option Compare Text

Public Class MyDataGridView_B
    Inherits DMDataGridView

    ''' <summary>
    ''' Set only while the base SetCurrentCellAddressCore is running; a nested call made during that
    ''' time does nothing and returns True, so the current cell keeps the address the outer call
    ''' chose.
    ''' </summary>
    Dim _reEntrent As Boolean = False

    Public Sub New()

        ' Copies the header back color once, at construction, so a selected column header looks
        ' the same as an unselected one; changing BackColor later does not update this.
        ColumnHeadersDefaultCellStyle.SelectionBackColor = ColumnHeadersDefaultCellStyle.BackColor

    End Sub

    ' Do not move the CurrentCell on column sorting.
    Protected Overrides Function SetCurrentCellAddressCore(
                ByVal columnIndex As Integer, ByVal rowIndex As Integer,
                ByVal setAnchorCellAddress As Boolean,
                ByVal validateCurrentCell As Boolean,
                ByVal throughMouseClick As Boolean) As Boolean
        ' Starts as True, so a call that is skipped because of the guard still reports success to
        ' the caller.
        Dim ret As Boolean = True
        Try
            If Not _reEntrent Then
                _reEntrent = True
                ret = MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex,
                    setAnchorCellAddress, validateCurrentCell, throughMouseClick)
                _reEntrent = False
            End If
        Catch ex As Exception
            ' Clearing the flag here keeps one failed move from blocking every later move; the
            ' exception is swallowed and the method returns the initial True.
            _reEntrent = False
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' Just having a handler for DataError stops the grid from showing its default error dialog
    ''' when a cell value cannot be parsed or committed.
    ''' </summary>
    Private Sub MyDataGridView_B_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Me.DataError
    End Sub

    Private Sub DataGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles Me.EditingControlShowing

        If e.Control Is Nothing Then Exit Sub

        Dim thetextbox As TextBox = TryCast(e.Control, TextBox)
        If thetextbox IsNot Nothing Then

            'Destructor User User events
            RemoveHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressLegalCharactersOnly
            ' The grid reuses one editing TextBox for every cell, so all handlers are detached
            ' first; otherwise moving between columns would stack the filters of every column
            ' visited. Removing a handler that is not attached does nothing.
            RemoveHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly
            RemoveHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersOnly
            RemoveHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersDashOnly
            RemoveHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersDashiAFhOnly
            RemoveHandler thetextbox.KeyPress, AddressOf TextBox_NumbersAndDashPeriodOnly
            RemoveHandler thetextbox.Leave, AddressOf TextBox_LeaveFreq
            RemoveHandler thetextbox.Leave, AddressOf TextBox_LeaveToneFreq
            RemoveHandler thetextbox.Leave, AddressOf TextBox_LeaveFIPS
            RemoveHandler thetextbox.Leave, AddressOf TextBox_LeaveLatitudeLongitude
            RemoveHandler thetextbox.Leave, AddressOf TextBox_LeaveTGID
            RemoveHandler thetextbox.Validating, AddressOf TextBox_FreqValidating
            RemoveHandler thetextbox.Validating, AddressOf TextBox_LCNValidating


            'Add user events
            If Columns(CurrentCell.ColumnIndex).Name = "ChannelName" OrElse
               Columns(CurrentCell.ColumnIndex).Name = "TGIDName" OrElse
               Columns(CurrentCell.ColumnIndex).Name = "ServiceName" OrElse
               Columns(CurrentCell.ColumnIndex).Name = "SearchName" OrElse
               Columns(CurrentCell.ColumnIndex).Name = "ToneOutName" OrElse
               Columns(CurrentCell.ColumnIndex).Name = "LocationName" OrElse
               Columns(CurrentCell.ColumnIndex).Name = "SAMEGroupName" Then
                ' The first matching column name wins. Columns not listed here get no filter at
                ' all. The FIPS test below uses String.Contains, which is case-sensitive and
                ' ignores Option Compare Text, so any column whose name holds "FIPS" in capitals
                ' matches.
                AddHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressLegalCharactersOnly
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "Frequency" OrElse
                   Columns(CurrentCell.ColumnIndex).Name = "UpperFrequency" OrElse
                   Columns(CurrentCell.ColumnIndex).Name = "LowerFrequency" Then
                AddHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly

                AddHandler thetextbox.Leave, AddressOf TextBox_LeaveFreq
                AddHandler thetextbox.Validating, AddressOf TextBox_FreqValidating
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "ToneAFrequency" OrElse
                   Columns(CurrentCell.ColumnIndex).Name = "ToneBFrequency" Then
                AddHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly
                AddHandler thetextbox.Leave, AddressOf TextBox_LeaveToneFreq
            ElseIf Columns(CurrentCell.ColumnIndex).Name.Contains("FIPS") Then
                AddHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersDashOnly
                AddHandler thetextbox.Leave, AddressOf TextBox_LeaveFIPS
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "TGID" Then
                AddHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersDashiAFhOnly
                AddHandler thetextbox.Leave, AddressOf TextBox_LeaveTGID
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "LCN" Then
                AddHandler thetextbox.KeyPress, AddressOf TextBox_KeyPressNumbersOnly
                AddHandler thetextbox.Validating, AddressOf TextBox_LCNValidating
            ElseIf Columns(CurrentCell.ColumnIndex).Name = "Latitude" OrElse
               Columns(CurrentCell.ColumnIndex).Name = "Longitude" Then
                AddHandler thetextbox.KeyPress, AddressOf TextBox_NumbersAndDashPeriodOnly
                AddHandler thetextbox.Leave, AddressOf TextBox_LeaveLatitudeLongitude
            End If

        End If


        ' An editing control is either a TextBox or a ComboBox, so at most one of these two
        ' branches runs for a given cell.
        Dim thecombobox As ComboBox = TryCast(e.Control, ComboBox)
        If thecombobox IsNot Nothing Then


            'Destructor User events
            RemoveHandler thecombobox.DropDownClosed, AddressOf ComboBox_DropDownClosed
            RemoveHandler thecombobox.KeyUp, AddressOf ComboBox_KeyUp

            ' Editable Combo Box Events
            Select Case Name
                'Add user events
            Case "DataGridView101",
                 "DataGridView301",
                 "DataGridView1101"

                ' Only these three grids recompute their dependent cells while a combo box is
                ' still being edited, before its value is committed to the cell.
                AddHandler thecombobox.DropDownClosed, AddressOf ComboBox_DropDownClosed
                AddHandler thecombobox.KeyUp, AddressOf ComboBox_KeyUp
            End Select

            ' Gives the combo box editor the grid's default back color, which the RowsAdded
            ' handler may have switched to the dark-mode background.
            e.CellStyle.BackColor = DefaultCellStyle.BackColor


        End If
    End Sub

    Private Sub TextBox_KeyPressLegalCharactersOnly(sender As Object, e As KeyPressEventArgs)
        ' Setting Handled to True drops the typed character, so each General helper returns True
        ' for keys it rejects. The other KeyPress wrappers below follow the same pattern.
        e.Handled = General.ScannerLegalCharactersOnly(e)
    End Sub

    Private Sub TextBox_KeyPressNumbersAndPeriodOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
    End Sub

    Private Sub TextBox_KeyPressNumbersOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = TextBoxNumbersOnly(e)
    End Sub

    Private Sub TextBox_NumbersAndDashPeriodOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = General.TextBoxNumbersAndDashPeriodOnly(e)
    End Sub

    Private Sub TextBox_KeyPressNumbersDashiAFhOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = General.TextBoxNumbersDashiAFhOnly(e)
    End Sub

    Private Sub TextBox_KeyPressNumbersDashOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = General.TextBoxNumbersAndDashOnly(e)
    End Sub

    Private Sub TextBox_LeaveFreq(sender As Object, e As EventArgs)
        Dim tb As TextBox = DirectCast(sender, TextBox)
        ' Trims and reformats the text, then writes it straight into the cell, so the stored value
        ' is the formatted text and not the raw keystrokes.
        tb.Text = General.FormatFreq1(tb.Text.Trim)
        CurrentCell.Value = tb.Text
    End Sub


    'Sat CTCSS Tone Leave Freq
    Private Sub TextBox_LeaveToneFreq(sender As Object, e As EventArgs)
        Dim tb As TextBox = DirectCast(sender, TextBox)
        ' Same flow as TextBox_LeaveFreq, but it uses the tone formatter.
        tb.Text = General.FormatToneOutFreq2(tb.Text.Trim) 'Two decimals for Sat Tones
        CurrentCell.Value = tb.Text
    End Sub

    Private Sub TextBox_LeaveFIPS(sender As Object, e As EventArgs)
        Dim tb As TextBox = DirectCast(sender, TextBox)
        Dim FipsMask As String = String.Empty
        ' Any dash in the text replaces it with six dashes, whatever the box's MaxLength.
        If tb.Text.Contains("-") Then
            tb.Text = "------"
        Else
            ' Builds a zero mask as long as MaxLength. For example, with MaxLength 5 and text
            ' "123", the mask is "00000" and the result is "00123". Val reads only the leading
            ' digits, so "12a" becomes "00012".
            FipsMask = FipsMask.PadLeft(tb.MaxLength, "0"c)
            tb.Text = Format(Val(tb.Text.Trim), FipsMask)
        End If
        CurrentCell.Value = tb.Text
    End Sub

    Private Sub TextBox_LeaveLatitudeLongitude(sender As Object, e As EventArgs)
        Dim txtBox As TextBox = DirectCast(sender, TextBox)
        txtBox.Text = txtBox.Text.Trim
        Dim tempdbl As Double = 0 'To fix NO data validation check left in a div by zero
        ' Text that IsNumericStr rejects is treated as 0. F6 always gives six decimals, so "45.5"
        ' becomes "45.500000".
        If IsNumericStr(txtBox.Text) Then tempdbl = CDbl(txtBox.Text)
        txtBox.Text = tempdbl.ToString("F6")

        Select Case Columns(CurrentCell.ColumnIndex).Name
            Case "Latitude"
                ' Out-of-range input is checked after formatting. "95" in a Latitude cell shows
                ' the message and resets the text to "0.000000". Exactly 90 or -90 is accepted.
                If tempdbl > 90 OrElse tempdbl < -90 Then
                    Common_PS_RF.Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                    txtBox.Text = "0.000000"
                End If
            Case "Longitude"
                If tempdbl > 180 OrElse tempdbl < -180 Then
                    Common_PS_RF.Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                    txtBox.Text = "0.000000"
                End If

        End Select
    End Sub

    Private Sub TextBox_LeaveTGID(sender As Object, e As EventArgs)
        Dim txtBox As TextBox = DirectCast(sender, TextBox)
        ' The grid's own Tag, not the column, picks the conversion. "1" to "6" each call a
        ' different General converter. Any other Tag, or no Tag, leaves the text unchanged, but it
        ' is still written to the cell.
        If Tag IsNot Nothing Then
            Select Case CStr(Tag)
                Case "1"
                    txtBox.Text = General.Mot_dmr_hex_to_decimal(txtBox.Text)
                Case "2"
                    txtBox.Text = General.Mot_dmr_decimal_to_hex(txtBox.Text)
                Case "3"
                    txtBox.Text = General.Edacs_afs_to_decimal(txtBox.Text)
                Case "4"
                    txtBox.Text = General.Edacs_decimal_to_afs(txtBox.Text)
                Case "5"
                    txtBox.Text = General.Convert_IDAS_To_NEXEDGE(txtBox.Text)
                Case "6"
                    txtBox.Text = General.Convert_NEXEDGE_To_IDAS(txtBox.Text)
            End Select
        End If
        CurrentCell.Value = txtBox.Text
    End Sub

    Private Sub TextBox_FreqValidating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim tb As TextBox = DirectCast(sender, TextBox)
        ' When the frequency fails General.ValidateFrequency, this shows the range message and
        ' puts focus back on the editor so the user can correct it.
        If Not General.ValidateFrequency(tb.Text) Then
            Common_PS_RF.Message(Me, General.MessageFrequencyRange(), False)
            tb.Focus()
        End If
    End Sub

    Private Sub TextBox_LCNValidating(sender As Object, e As System.ComponentModel.CancelEventArgs)

        ' The LCN check only applies when the grid's Tag is "NXDN", matched case-insensitively.
        ' For example, "1023" passes, while "1024", a negative number or text that IsNumericStr
        ' rejects shows the range message and puts focus back on the box.
        If Tag IsNot Nothing Then
            Select Case CStr(Tag)
                Case "NXDN"
                    Dim tb As TextBox = DirectCast(sender, TextBox)
                    If IsNumericStr(tb.Text) Then
                        Dim tempInt As Integer = CInt(tb.Text)
                        If tempInt < 0 OrElse tempInt > 1023 Then
                            Common_PS_RF.Message(Me, "LCN Out Of Range On NXDN System" & vbCr & vbCr & "LCN = 0 - 1023", False)
                            tb.Focus()
                        End If
                    Else
                        Common_PS_RF.Message(Me, "LCN Out Of Range On NXDN System" & vbCr & vbCr & "LCN = 0 - 1023", False)
                        tb.Focus()
                    End If

            End Select


        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on RowsAdded. For the three combo-driven grids it reapplies
    ''' dark-mode colors and font, then refreshes each new row. For example, RowIndex 5 with
    ''' RowCount 3 refreshes rows 5, 6 and 7. The empty strings make each row use its own stored
    ''' cell values.
    ''' </summary>
    Private Sub Me_DataBindingComplete(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles Me.RowsAdded
        Select Case Name
            'Add user events
            Case "DataGridView101",
                    "DataGridView301",
                    "DataGridView1101"

                If Main.IsDarkMode Then
                    DefaultCellStyle.BackColor = DMColors.Background
                    DefaultCellStyle.ForeColor = DMColors.Text

                    If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                        DefaultCellStyle.Font = New Font(DarkMode.DMFont, DefaultCellStyle.Font.Size)
                    End If
                End If

                For i As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
                    Me_DataBindingComplete1(i, String.Empty, String.Empty)
                Next

        End Select
    End Sub


    ''' <summary>
    ''' Refreshes one row's dependent cells. ComboBoxText overrides the stored value only for the
    ''' column named by Type, and only when it is not empty, so a combo box choice can take effect
    ''' before it is committed. Each section runs only if its driving column exists and its cell is
    ''' visible.
    ''' </summary>
    Public Sub Me_DataBindingComplete1(RowIndex As Integer, ComboBoxText As String, Type As String)

        Dim theAudio As String = String.Empty

        Dim dgr As DataGridViewRow

        Dim GrayColor As Color = DMColors.GridBackColorGray

        If Columns.Contains("AudioType") Then
            dgr = Rows(RowIndex)


            ' A hidden AudioType column leaves Tone, ToneLO and P25NAC as they were.
            If dgr.Cells("AudioType").Visible Then
                If ComboBoxText <> String.Empty AndAlso Type = "AudioType" Then
                    theAudio = ComboBoxText.ToString
                Else
                    If dgr.Cells("AudioType").Value IsNot DBNull.Value Then theAudio = CStr(dgr.Cells("AudioType").Value)
                End If

                ' Disabled cells are made read-only and get the same gray for text and background,
                ' selected or not, so their values cannot be seen. Enabled cells go back to the
                ' grid default colors. "Digital Only" disables the tone columns and enables
                ' P25NAC, "Analog Only" does the reverse, and "All" disables all three. Any other
                ' value changes nothing, so earlier settings stay.
                Select Case theAudio
                    Case "Digital Only"
                        If Columns.Contains("Tone") Then
                            dgr.Cells("Tone").ReadOnly = True
                            dgr.Cells("Tone").Style.BackColor = GrayColor
                            dgr.Cells("Tone").Style.ForeColor = GrayColor
                            dgr.Cells("Tone").Style.SelectionBackColor = GrayColor
                            dgr.Cells("Tone").Style.SelectionForeColor = GrayColor
                        End If

                        If Columns.Contains("ToneLO") Then
                            dgr.Cells("ToneLO").ReadOnly = True
                            dgr.Cells("ToneLO").Style.BackColor = GrayColor
                            dgr.Cells("ToneLO").Style.ForeColor = GrayColor
                            dgr.Cells("ToneLO").Style.SelectionBackColor = GrayColor
                            dgr.Cells("ToneLO").Style.SelectionForeColor = GrayColor
                        End If

                        If Columns.Contains("P25NAC") Then
                            dgr.Cells("P25NAC").ReadOnly = False
                            dgr.Cells("P25NAC").Style.BackColor = DefaultCellStyle.BackColor
                            dgr.Cells("P25NAC").Style.ForeColor = DefaultCellStyle.ForeColor
                            dgr.Cells("P25NAC").Style.SelectionBackColor = DefaultCellStyle.BackColor
                            dgr.Cells("P25NAC").Style.SelectionForeColor = DefaultCellStyle.ForeColor
                        End If
                    Case "Analog Only"
                        If Columns.Contains("P25NAC") Then
                            dgr.Cells("P25NAC").ReadOnly = True
                            dgr.Cells("P25NAC").Style.BackColor = GrayColor
                            dgr.Cells("P25NAC").Style.ForeColor = GrayColor
                            dgr.Cells("P25NAC").Style.SelectionBackColor = GrayColor
                            dgr.Cells("P25NAC").Style.SelectionForeColor = GrayColor
                        End If

                        If Columns.Contains("Tone") Then
                            dgr.Cells("Tone").ReadOnly = False
                            dgr.Cells("Tone").Style.BackColor = DefaultCellStyle.BackColor
                            dgr.Cells("Tone").Style.ForeColor = DefaultCellStyle.ForeColor
                            dgr.Cells("Tone").Style.SelectionBackColor = DefaultCellStyle.BackColor
                            dgr.Cells("Tone").Style.SelectionForeColor = DefaultCellStyle.ForeColor
                        End If

                        If Columns.Contains("ToneLO") Then
                            dgr.Cells("ToneLO").ReadOnly = False
                            dgr.Cells("ToneLO").Style.BackColor = DefaultCellStyle.BackColor
                            dgr.Cells("ToneLO").Style.ForeColor = DefaultCellStyle.ForeColor
                            dgr.Cells("ToneLO").Style.SelectionBackColor = DefaultCellStyle.BackColor
                            dgr.Cells("ToneLO").Style.SelectionForeColor = DefaultCellStyle.ForeColor
                        End If

                    Case "All"
                        If Columns.Contains("Tone") Then
                            dgr.Cells("Tone").ReadOnly = True
                            dgr.Cells("Tone").Style.BackColor = GrayColor
                            dgr.Cells("Tone").Style.ForeColor = GrayColor
                            dgr.Cells("Tone").Style.SelectionBackColor = GrayColor
                            dgr.Cells("Tone").Style.SelectionForeColor = GrayColor
                        End If

                        If Columns.Contains("ToneLO") Then
                            dgr.Cells("ToneLO").ReadOnly = True
                            dgr.Cells("ToneLO").Style.BackColor = GrayColor
                            dgr.Cells("ToneLO").Style.ForeColor = GrayColor
                            dgr.Cells("ToneLO").Style.SelectionBackColor = GrayColor
                            dgr.Cells("ToneLO").Style.SelectionForeColor = GrayColor
                        End If

                        If Columns.Contains("P25NAC") Then
                            dgr.Cells("P25NAC").ReadOnly = True
                            dgr.Cells("P25NAC").Style.BackColor = GrayColor
                            dgr.Cells("P25NAC").Style.ForeColor = GrayColor
                            dgr.Cells("P25NAC").Style.SelectionBackColor = GrayColor
                            dgr.Cells("P25NAC").Style.SelectionForeColor = GrayColor
                        End If

                End Select
            End If
        End If

        If Columns.Contains("AlertTone") Then
            dgr = Rows(RowIndex)
            If dgr.Cells("AlertTone").Visible Then


                If ComboBoxText <> String.Empty AndAlso Type = "AlertTone" Then
                    theAudio = ComboBoxText.ToString
                Else
                    If dgr.Cells("AlertTone").Value IsNot DBNull.Value Then theAudio = CStr(dgr.Cells("AlertTone").Value)
                End If


                If Columns.Contains("AlertLevel") Then
                    ' Only "Off", matched case-insensitively, disables AlertLevel; any other
                    ' value, including none, enables it.
                    If theAudio = "Off" Then
                        dgr.Cells("AlertLevel").ReadOnly = True
                        dgr.Cells("AlertLevel").Style.BackColor = GrayColor
                        dgr.Cells("AlertLevel").Style.ForeColor = GrayColor
                        dgr.Cells("AlertLevel").Style.SelectionBackColor = GrayColor
                        dgr.Cells("AlertLevel").Style.SelectionForeColor = GrayColor
                    Else
                        dgr.Cells("AlertLevel").ReadOnly = False
                        dgr.Cells("AlertLevel").Style.BackColor = DefaultCellStyle.BackColor
                        dgr.Cells("AlertLevel").Style.ForeColor = DefaultCellStyle.ForeColor
                        dgr.Cells("AlertLevel").Style.SelectionBackColor = DefaultCellStyle.BackColor
                        dgr.Cells("AlertLevel").Style.SelectionForeColor = DefaultCellStyle.ForeColor
                    End If
                End If

            End If

        End If

        If Columns.Contains("AlertColor") Then


            dgr = Rows(RowIndex)
            If dgr.Cells("AlertColor").Visible Then
                'new user selection from combobox
                If ComboBoxText <> String.Empty AndAlso Type = "AlertColor" Then
                    theAudio = ComboBoxText.ToString
                Else
                    If dgr.Cells("AlertColor").Value IsNot DBNull.Value Then theAudio = CStr(dgr.Cells("AlertColor").Value)
                End If

                ' Here the AlertColor value controls the AlertLight cell. "Off" grays it out and
                ' makes it read-only; anything else enables it.
                If theAudio = "Off" AndAlso dgr.Cells("AlertColor").Visible Then

                    dgr.Cells("AlertLight").ReadOnly = True
                    dgr.Cells("AlertLight").Style.BackColor = GrayColor
                    dgr.Cells("AlertLight").Style.ForeColor = GrayColor
                    dgr.Cells("AlertLight").Style.SelectionBackColor = GrayColor
                    dgr.Cells("AlertLight").Style.SelectionForeColor = GrayColor
                Else
                    dgr.Cells("AlertLight").ReadOnly = False
                    dgr.Cells("AlertLight").Style.BackColor = DefaultCellStyle.BackColor
                    dgr.Cells("AlertLight").Style.ForeColor = DefaultCellStyle.ForeColor
                    dgr.Cells("AlertLight").Style.SelectionBackColor = DefaultCellStyle.BackColor
                    dgr.Cells("AlertLight").Style.SelectionForeColor = DefaultCellStyle.ForeColor
                End If
            End If
        End If
    End Sub

    Private Sub ComboBox_KeyUp(sender As Object, e As KeyEventArgs)
        ' Reuses the drop-down path so choosing an item with the keyboard updates the dependent
        ' cells the same way a mouse choice does. The EventArgs is never read, so Nothing is
        ' passed.
        ComboBox_DropDownClosed(sender, Nothing)
    End Sub

    Private Sub ComboBox_DropDownClosed(sender As Object, e As EventArgs)
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        ' The current column's name becomes Type. For example, choosing "Analog Only" in the
        ' AudioType editor refreshes the current row with that text as if it were already stored.
        Me_DataBindingComplete1(CurrentRow.Index, cb.Text, Columns(CurrentCell.ColumnIndex).Name)
    End Sub


    ''' <summary>
    ''' The row most recently entered in DataGridView1202. The RowsRemoved handler reads it to
    ''' release that row's TGID, so it only describes the removed row if that row was the last one
    ''' entered.
    ''' </summary>
    Dim _tempdr As DataGridViewRow

    Private Sub MyDataGridView_B_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Me.RowEnter
        If Name <> "DataGridView1202" Then Exit Sub

        _tempdr = Rows(e.RowIndex)
    End Sub

    Private Sub MyDataGridView_B_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles Me.RowsRemoved
        If Name <> "DataGridView1202" Then Exit Sub
        If Not _tempdr Is Nothing Then
            Try
                ' Column 0 holds the system name and column 2 the TGID, matching CellValidating,
                ' and False clears that TGID's lockout. Any exception, such as from a null cell
                ' value, is swallowed, and the field is still cleared, so a removal is reported at
                ' most once.
                Main.DynDB_B.EnumerateTreeViewSetLockoutTGID(_tempdr.Cells(0).Value.ToString, _tempdr.Cells(2).Value.ToString, False)
            Catch ex As Exception

            End Try

            _tempdr = Nothing
        End If
    End Sub


    Private Sub MyDataGridView_B_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles Me.CellValidating
        If Name <> "DataGridView1202" Then Exit Sub
        ' CellValidating fires on every cell exit, even without a change, so the compare below
        ' avoids needless calls. With Option Compare Text, "1a" and "1A" count as equal. When they
        ' differ, the old TGID is cleared with False and the new one set with True.
        If e.ColumnIndex = 2 Then

            Dim strSysName As String = Convert.ToString(Me(0, e.RowIndex).Value)
            Dim strOldTGID As String = String.Empty
            If Not Me(2, e.RowIndex).Value Is Nothing Then strOldTGID = Me(2, e.RowIndex).Value.ToString
            Dim strNewTGID As String = e.FormattedValue.ToString

            If strOldTGID <> strNewTGID Then
                Main.DynDB_B.EnumerateTreeViewSetLockoutTGID(strSysName, strOldTGID, False)
                Main.DynDB_B.EnumerateTreeViewSetLockoutTGID(strSysName, strNewTGID, True)
            End If

        End If
    End Sub

    Private Sub MyDataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectionChanged

        For Each row As DataGridViewRow In MyBase.Rows
            ' Assigning Nothing gives Color.Empty, so every row falls back to its inherited back
            ' color before only the current row is highlighted. This runs over every row on each
            ' selection change.
            row.DefaultCellStyle.BackColor = Nothing
        Next row

        If Not MyBase.CurrentRow Is Nothing Then
            MyBase.CurrentRow.DefaultCellStyle.BackColor = DMColors.GridTreeHighLightLight
        End If

    End Sub

    Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)

        Select Case Name
            Case "DataGridView101"
                Try
                    If e.Button <> MouseButtons.Right Then
                        ' Left or middle click on a cell: if any selected cell shares neither the
                        ' column nor the row with the clicked cell, the whole selection is cleared
                        ' first. For example, with (1,3) selected, clicking (2,5) clears it, but
                        ' clicking (1,5) does not.
                        If e.ColumnIndex > -1 Then
                            For i As Integer = 0 To SelectedCells.Count - 1
                                If e.ColumnIndex <> SelectedCells.Item(i).ColumnIndex AndAlso e.RowIndex <> SelectedCells.Item(i).RowIndex Then
                                    ClearSelection()
                                    Exit For
                                End If
                            Next
                        End If

                        ' A click on the top-left corner clears the selection and returns before
                        ' the base handler runs, so the grid's default handling of that click is
                        ' skipped.
                        If e.RowIndex = -1 AndAlso e.ColumnIndex = -1 Then
                            ClearSelection()
                            Exit Sub
                        ElseIf e.RowIndex = -1 Then
                            ' A left click on a column header commits pending edits, then toggles
                            ' that column's selection and returns without calling the base
                            ' handler, so the grid's own header-click handling does not run. If
                            ' setting Selected throws, the Catch swallows it and the base handler
                            ' runs after all.
                            Main.DynDB_B.FinishEdits()

                            If e.ColumnIndex < Columns.Count Then
                                Columns(e.ColumnIndex).Selected = Not Columns(e.ColumnIndex).Selected
                            End If
                            Exit Sub
                        End If

                    ElseIf e.Button = MouseButtons.Right Then
                        ' A right click on a header clears the selection and commits edits; unlike
                        ' a left click, it still reaches the base handler afterwards.
                        If e.RowIndex = -1 Then
                            ClearSelection()
                            Main.DynDB_B.FinishEdits()
                        End If
                    End If
                Catch ex As Exception

                End Try
        End Select

        MyBase.OnCellMouseDown(e)

    End Sub

    Private Sub MyDataGridView_B_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only Ctrl with A and no other modifier is matched. SuppressKeyPress also marks the key
        ' handled and stops the KeyPress event that would follow.
        If e.KeyCode = Keys.A AndAlso e.Modifiers = Keys.Control Then
            e.SuppressKeyPress = True
        End If
    End Sub


    Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
        ' Shift+Space is handled as if Space alone were pressed, so the base class never sees the
        ' Shift+Space combination.
        If e.KeyData = (Keys.Space Or Keys.Shift) Then
            Return ProcessSpaceKey(Keys.Space)
        End If

        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    Private Sub MyDataGridView_B_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Me.CellFormatting
        ' This changes only the displayed text, not the stored value. DBNull is not Nothing, so it
        ' passes this check and goes through the numeric test below.
        If e.Value Is Nothing Then Exit Sub
        Dim csg As String = Columns(e.ColumnIndex).Name
        If csg = "Latitude" OrElse csg = "Longitude" Then
            Dim tempdbl As Double = 0 'To fix NO data validation check left in a div by zero
            ' Values that IsNumericStr rejects are shown as "0.000000", and 12.5 is shown as
            ' "12.500000". The decimal separator follows the current culture.
            If IsNumericStr(e.Value.ToString.Trim) Then tempdbl = CDbl(e.Value.ToString.Trim)
            e.Value = tempdbl.ToString("F6")
        End If
    End Sub

End Class
