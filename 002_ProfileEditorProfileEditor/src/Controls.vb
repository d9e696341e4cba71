' Binds profile-list entries to editor controls: a text box for plain, numeric or frequency
' values, a coordinate text box, a check box and a radio-dependent backlight drop-down. Each
' control is first set up with Init, then filled from profile values through its write-only
' SetControl property. The user's edit is written back with General.FindReplaceInProfileList when
' the text boxes lose focus, when the check box changes or when the drop-down closes. Both text
' box classes remember their text on gaining focus and skip the write when it is non-empty and
' unchanged.
Option Explicit On
Option Infer Off


Public Class TextBox_PF
    Inherits DMTextBox
    Public Params As Paramaters_TextBox
    ''' <summary>
    ''' Trimmed text captured in GotFocus; an empty capture never suppresses the write in LostFocus.
    ''' </summary>
    Private _BeforeLostFocusText As String
    ''' <summary>
    ''' Init must run before SetControl or any event handler, because all of them read Params.
    ''' </summary>
    Public Sub Init(ByVal Parameters As Paramaters_TextBox)
        Params = Parameters
        Me.Text = Params.DefaultHpdb
        Me.MaxLength = Params.MaxLength
    End Sub
    Public WriteOnly Property SetControl() As String
        Set(ByVal value As String)
            If Params.Format <> Paramaters_TextBox.FormatType.Frequency Then
                Text = value
            ElseIf Params.Format = Paramaters_TextBox.FormatType.Frequency Then
                ' A blank frequency keeps the current text (DefaultHpdb after Init) rather than
                ' clearing it.
                If value.Trim = String.Empty Then
                    Exit Property
                End If
                Text = Params.ReadFrequencyHpdb(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Validates the trimmed text and writes it into the profile list. For non-frequency formats, a
    ''' missing MinValue or MaxValue accepts any text; otherwise the text must be numeric and within
    ''' both bounds inclusive, so with bounds 1 and 10 "7" passes while "11" or "abc" fails.
    ''' </summary>
    Sub UpdateTextList()
        Text = Text.Trim
        Dim hpdbstr As String = String.Empty
        Dim IsError As Boolean = False
        If Params.Format <> Paramaters_TextBox.FormatType.Frequency Then
            If Params.MinValue Is Nothing OrElse Params.MaxValue Is Nothing Then
                hpdbstr = Text
            ElseIf IsNumeric(Text) AndAlso CInt(Text) >= Params.MinValue AndAlso CInt(Text) <= Params.MaxValue Then
                hpdbstr = Text
            Else
                IsError = True
            End If
        ElseIf Params.Format = Paramaters_TextBox.FormatType.Frequency Then
            ' An empty frequency becomes "0.000000" before the range check, so whether it passes
            ' depends on Accept0MhzFrequency.
            If Text.Trim = String.Empty Then
                Text = "0.000000"
            End If
            If General.IsInRange(Text, Params.Accept0MhzFrequency) Then
                hpdbstr = General.ConvertDisplayFreqToHpdbFreq(Text)
            Else
                IsError = True
            End If
        End If
        ' On failure the text reverts to DefaultHpdb, focus returns to the box, and nothing is
        ' written.
        If IsError Then
            General.Message(Me, Params.MsgHeader & " must be in the range of " & Params.MinValue & " to " & Params.MaxValue)
            Me.Text = Params.DefaultHpdb
            Me.Focus()
            Exit Sub
        End If
        ' With CommandTag2nd set, the overload taking both tags is used; otherwise only CommandTag
        ' locates the entry.
        If String.IsNullOrEmpty(Params.CommandTag2nd) Then
            General.FindReplaceInProfileList(Params.CommandTag, Params.HpdbIndex, hpdbstr)
        Else
            General.FindReplaceInProfileList(Params.CommandTag, Params.CommandTag2nd, Params.HpdbIndex, hpdbstr)
        End If
    End Sub
    Private Sub Me_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        _BeforeLostFocusText = Me.Text.Trim
    End Sub
    ''' <summary>
    ''' Formatting runs before the comparison, so a text that only differs from the captured one
    ''' before formatting counts as unchanged; any exception is discarded.
    ''' </summary>
    Private Sub Me_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Try
            Text = Text.Trim
            If Params.Format = Paramaters_TextBox.FormatType.Frequency Then
                If Me.Text <> String.Empty Then
                    Text = General.FormatFreq(Text)
                End If
            ElseIf Params.Format = Paramaters_TextBox.FormatType.FIPS Then
                Text = General.FormatFIPS(Text)
            End If
            If Not String.IsNullOrEmpty(_BeforeLostFocusText) AndAlso _BeforeLostFocusText = Me.Text Then
                Return
            End If
            UpdateTextList()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Control characters such as Backspace always pass; an unrecognised or empty
            ' CharsAccept lets every key through.
            If Char.IsControl(e.KeyChar) Then
                Exit Sub
            End If
            Select Case Params.CharsAccept
                Case "TextBoxNumbersOnly"
                    e.Handled = General.TextBoxNumbersOnly(e)
                Case "TextBoxNumbersAndPeriodOnly"
                    e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
                Case "TextBoxNumbersAndDashOnly"
                    e.Handled = General.TextBoxNumbersAndDashOnly(e)
            End Select
        Catch ex As Exception
        End Try
    End Sub

End Class
''' <summary>
''' Coordinate text box that accepts degree or degree-minute-second text and checks its range in
''' decimal degrees.
''' </summary>
Public Class TextBoxLocation_PF
    Inherits DMTextBox
    Public Params As Paramaters_TextBox
    Private _BeforeLostFocusText As String
    Public Sub Init(ByVal Parameters As Paramaters_TextBox)
        Params = Parameters
        Me.Text = Params.DefaultHpdb
        Me.MaxLength = Params.MaxLength
    End Sub
    Public WriteOnly Property SetControl() As String
        Set(ByVal value As String)
            ' Out-of-range values are ignored, so the box keeps its previous text; values that
            ' IsOverRange cannot convert are accepted.
            If IsOverRange(value) Then Exit Property
            Text = value
        End Set
    End Property
    ''' <summary>
    ''' FromReadProfile True still normalises and validates the text but writes nothing to the
    ''' profile list.
    ''' </summary>
    Sub UpdateTextList(Optional ByVal FromReadProfile As Boolean = False)
        If General.IsDesignMode Then Exit Sub
        Text = Text.Trim
        ' Conversion runs before formatting, so FormatDecimalStr sees the converted text.
        Text = GpsDms.ConvertToDegOrToDms(Text)
        Text = GpsDms.FormatDecimalStr(Text)
        ' Empty or out-of-range text shows the message and refocuses the box, but unlike
        ' TextBox_PF the text is not reverted.
        If Not String.IsNullOrEmpty(Text) AndAlso Not IsOverRange(Text) Then
            If Not FromReadProfile Then
                Dim hpdbstr As String = GpsDms.ToDecimalDegree(Text)
                General.FindReplaceInProfileList(Params.CommandTag, Params.HpdbIndex, hpdbstr)
            End If
        Else
            General.Message(Me, Params.MsgHeader & " must be in the range of " & Params.MinValue & " to " & Params.MaxValue)
            Me.Focus()
        End If
    End Sub
    Private Sub Me_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        _BeforeLostFocusText = Me.Text.Trim
    End Sub
    Private Sub Me_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Compares against the trimmed text before any conversion, so only raw edits trigger
        ' UpdateTextList.
        If Not String.IsNullOrEmpty(_BeforeLostFocusText) AndAlso _BeforeLostFocusText = Me.Text.Trim Then
            Exit Sub
        End If
        UpdateTextList()
    End Sub
    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Char.IsControl(e.KeyChar) Then Exit Sub
        e.Handled = General.TextBoxNumbersAndSpacesDashPeriodApostropheOnly(e)
    End Sub
    ''' <summary>
    ''' True when the decimal-degree value lies outside the inclusive integer bounds; with bounds
    ''' -90 and 90, a value converting to 91.5 is over range. A Nothing result from ToDecimalDegree
    ''' counts as in range.
    ''' </summary>
    Private Function IsOverRange(ByVal str As String) As Boolean
        str = GpsDms.ToDecimalDegree(str)
        If str Is Nothing Then Return False
        Return Not (IsNumeric(str) AndAlso Val(str) >= CInt(Params.MinValue) AndAlso Val(str) <= CInt(Params.MaxValue))
    End Function
End Class

''' <summary>
''' Check box mirroring an off/on profile value.
''' </summary>
Public Class CheckBox_PF
    Inherits DMCheckBox
    Public Params As Paramaters_CheckBox
    ''' <summary>
    ''' Starts False, so the Checked assignment in Init and any toggle before the first SetControl
    ''' are not written back.
    ''' </summary>
    Private NotAutoCheckedFlag As Boolean = False

    Public Sub Init(ByVal Parameters As Paramaters_CheckBox)
        Params = Parameters
        Checked = General.ConvertHpdbOff_OnToFalseTrue(Params.DefaultHpdb, "")
    End Sub
    Public WriteOnly Property SetControl() As String
        Set(ByVal value As String)
            NotAutoCheckedFlag = False
            Checked = General.ConvertHpdbOff_OnToFalseTrue(value, "")
            ' The flag is set after Checked, so a load from the profile is not written back.
            ' Every later change by the user is written.
            NotAutoCheckedFlag = True
        End Set
    End Property
    ''' <summary>
    ''' Converts the checked state to its profile value and stores it at Params.HpdbIndex under
    ''' Params.CommandTag.
    ''' </summary>
    Private Sub Me_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CheckedChanged
        If NotAutoCheckedFlag Then
            Dim HpdbStr As String = General.ConvertFalseTrueToHpdbValue(Checked)
            General.FindReplaceInProfileList(Params.CommandTag, Params.HpdbIndex, HpdbStr)
        End If
    End Sub
End Class

''' <summary>
''' Backlight drop-down whose choices and profile field positions depend on _RadioType.
''' </summary>
Public Class ComboBox_PF_Special1
    Inherits DMComboBox
    Private CommandTag As String
    Private table As ParameterList
    Private DefaultHpdb As String

    ''' <summary>
    ''' Field position of the backlight value in the Backlight entry; it is not set for SDS200
    ''' models, which use fields 12 to 14 instead.
    ''' </summary>
    Private _1stHpdbIndex As Integer

    ''' <summary>
    ''' Fills a profile-value to display-text table for the current radio type; a type not listed
    ''' leaves the table and the list empty. DropDownList style makes Text selectable only among the
    ''' listed display strings.
    ''' </summary>
    Public Sub Init()
        CommandTag = "Backlight"
        table = New ParameterList
        Select Case _RadioType
            Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.UBCD436PT, RadioType.UBCD536PT
                _1stHpdbIndex = 2
                DefaultHpdb = "Auto+"
                table.Add("Off", "Off   (Manual) ")
                table.Add("Low", "Low   (Manual)")
                table.Add("Middle", "Middle(Manual)")
                table.Add("High", "High  (Manual)")
                table.Add("Auto+", "Polarity +(Auto)")
                table.Add("Auto-", "Polarity -(Auto)")
            Case RadioType.UBCD3600XLT
                _1stHpdbIndex = 2
                DefaultHpdb = "High"
                table.Add("Off", "Off")
                table.Add("Low", "Low")
                table.Add("Middle", "Middle")
                table.Add("High", "High")
            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.USDS100
                _1stHpdbIndex = 6
                DefaultHpdb = "40"
                table.Add("10", "10%")
                table.Add("20", "20%")
                table.Add("30", "30%")
                table.Add("40", "40%")
                table.Add("50", "50%")
                table.Add("60", "60%")
                table.Add("70", "70%")
                table.Add("80", "80%")
                table.Add("90", "90%")
                table.Add("100", "100%")
            Case RadioType.SDS200, RadioType.SDS200E
                DefaultHpdb = "Auto+"
                table.Add("Auto+", "Polarity +(Auto)")
                table.Add("Auto-", "Polarity -(Auto)")
                table.Add("Low", "Low   (Manual)")
                table.Add("Middle", "Middle(Manual)")
                table.Add("High", "High  (Manual)")
        End Select

        DropDownStyle = ComboBoxStyle.DropDownList
        Items.Clear()
        Items.AddRange(table.DispToArray)
        ' Selects the display string that belongs to the radio's default profile value.
        Text = table.FindByHpdb(DefaultHpdb)
    End Sub

    ''' <summary>
    ''' Value holds the fields of the Backlight entry. A value not found in the table leaves the
    ''' selection unchanged. For SDS200 models field 12 gives the mode, field 13 the auto polarity
    ''' and field 14 the manual level; the text starts at "Polarity +(Auto)", so unmatched
    ''' combinations fall back to it.
    ''' </summary>
    Public WriteOnly Property SetControl() As String()
        Set(ByVal Value As String())
            Select Case _RadioType
                Case RadioType.BCD436HP, RadioType.BCD536HP,
                     RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.UBCD3600XLT, RadioType.UBCD436PT, RadioType.UBCD536PT, RadioType.USDS100
                    Dim hpdb As String = Value(_1stHpdbIndex)
                    Dim disp As String = table.FindByHpdb(hpdb)
                    If Not String.IsNullOrEmpty(disp) Then
                        Text = disp
                    End If
                Case RadioType.SDS200, RadioType.SDS200E

                    Text = "Polarity +(Auto)"
                    If Value(12) = "Auto" Then
                        If Value(13) = "Auto+" Then
                            Text = "Polarity +(Auto)"
                        ElseIf Value(13) = "Auto-" Then
                            Text = "Polarity -(Auto)"
                        End If
                    ElseIf Value(12) = "Manual" Then
                        If Value(14) = "Low" Then
                            Text = "Low   (Manual)"
                        ElseIf Value(14) = "Middle" Then
                            Text = "Middle(Manual)"
                        ElseIf Value(14) = "High" Then
                            Text = "High  (Manual)"
                        End If

                    End If
            End Select

        End Set
    End Property
    ''' <summary>
    ''' Reverses SetControl: column 0 of the selected table row is the profile value. SDS200 models
    ''' write the mode to field 12 plus either field 13 or field 14, leaving the other field
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateTextList()
        Select Case _RadioType
            Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100,
                 RadioType.UBCD3600XLT, RadioType.UBCD436PT, RadioType.UBCD536PT, RadioType.USDS100,
                 RadioType.SDS150, RadioType.SDS100E
                Dim hpdb As String = table(SelectedIndex)(0)
                If Not String.IsNullOrEmpty(hpdb) Then
                    General.FindReplaceInProfileList(CommandTag, _1stHpdbIndex, hpdb)
                End If
            Case RadioType.SDS200, RadioType.SDS200E
                If Text = "Polarity +(Auto)" Then
                    General.FindReplaceInProfileList(CommandTag, 12, "Auto")
                    General.FindReplaceInProfileList(CommandTag, 13, "Auto+")
                ElseIf Text = "Polarity -(Auto)" Then
                    General.FindReplaceInProfileList(CommandTag, 12, "Auto")
                    General.FindReplaceInProfileList(CommandTag, 13, "Auto-")
                ElseIf Text = "Low   (Manual)" Then
                    General.FindReplaceInProfileList(CommandTag, 12, "Manual")
                    General.FindReplaceInProfileList(CommandTag, 14, "Low")
                ElseIf Text = "Middle(Manual)" Then
                    General.FindReplaceInProfileList(CommandTag, 12, "Manual")
                    General.FindReplaceInProfileList(CommandTag, 14, "Middle")
                ElseIf Text = "High  (Manual)" Then
                    General.FindReplaceInProfileList(CommandTag, 12, "Manual")
                    General.FindReplaceInProfileList(CommandTag, 14, "High")
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Only closing the drop-down triggers the write; selection changes by other means are not
    ''' written here.
    ''' </summary>
    Private Sub Me_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DropDownClosed
        UpdateTextList()
    End Sub
End Class
