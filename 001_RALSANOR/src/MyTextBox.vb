' Extends DMTextBox with behaviour chosen by the control's own Name: each key press is filtered
' through a character helper picked by name (or by Tag for TextBoxFR2), text changes keep the
' decimal latitude and longitude boxes on Main.DynDB_B in step with their three-part counterparts,
' and losing focus trims, reformats and range-checks the entry. The three handlers keep no state
' of their own; they read and write sibling boxes through Main.DynDB_B and share its
' LocationRecursion flag so one box's sync does not bounce back. A box whose name is in no list
' gets no filtering, syncing or formatting. Option Compare Text makes every Name and Tag
' comparison below ignore case.
Option Compare Text

Public Class MyTextBox
    Inherits DMTextBox

    ''' <summary>
    ''' Each helper's result goes into e.Handled, so a True result suppresses the typed character.
    ''' Names matched by no case leave e.Handled untouched and every key is accepted.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case Name
            ' These frequency-style boxes accept digits and a period only; their focus-loss
            ' formatting is chosen by a separate, smaller set of names further down.
            Case "TCB_TextBox201", "TCB_TextBox202", "TCB_TextBox203", "TCB_TextBox205", "TCB_TextBox206", "TCB_TextBox207", "TCB_TextBox209",
                 "TCB_TextBox210", "TCB_TextBox211", "TCB_TextBox213", "TCB_TextBox214", "TCB_TextBox215", "TCB_TextBox217", "TCB_TextBox218",
                 "TCB_TextBox219", "TCB_TextBox221", "TCB_TextBox222", "TCB_TextBox223", "TextBox140", "TextBox143", "TextBox146", "TextBox141",
                 "TextBox144", "TextBox147", "TextBoxBP1", "TextBoxBP2", "TextBoxBP5", "TextBoxBP6", "TextBoxBP9", "TextBoxBP10", "TextBoxBP13",
                 "TextBoxBP14", "TextBoxBP17", "TextBoxBP18", "TextBoxBP21", "TextBoxBP22", "TextBox1501", "TextBoxP25BP1", "TextBoxP25BP2",
                 "TextBoxP25BP3", "TextBoxP25BP4", "TextBoxP25BP5", "TextBoxP25BP6", "TextBoxP25BP7", "TextBoxP25BP8", "TextBoxP25BP9", "TextBoxP25BP10",
                 "TextBoxP25BP11", "TextBoxP25BP12", "TextBoxP25BP13", "TextBoxP25BP14", "TextBoxP25BP15", "TextBoxP25BP16", "TextBoxP25BP17",
                 "TextBoxP25BP18", "TextBoxP25BP19", "TextBoxP25BP20", "TextBoxP25BP21", "TextBoxP25BP22", "TextBoxP25BP23", "TextBoxP25BP24",
                 "TextBoxP25BP25", "TextBoxP25BP26", "TextBoxP25BP27", "TextBoxP25BP28", "TextBoxP25BP29", "TextBoxP25BP30", "TextBoxP25BP31",
                 "TextBoxP25BP32"
                e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
            ' Whole-number boxes, including the eight block size code boxes whose upper limits are
            ' checked when focus is lost.
            Case "TCB_TextBox101", "TCB_TextBox102", "TCB_TextBox103", "TCB_TextBox104", "TCB_TextBox105", "TCB_TextBox106", "TCB_TextBox107",
                 "TCB_TextBox108", "TextBox14", "TextBox80", "TextBox81", "TextBox82", "TextBox83", "TextBox84", "TextBox142", "TextBox145",
                 "TextBox148", "TextBox8", "TextBox16", "TextBox30", "TextBox29", "TextBox20"
                e.Handled = TextBoxNumbersOnly(e)
            ' A dash is allowed here because the offset boxes in this list are range-checked from
            ' -1023 to 1023 when focus is lost.
            Case "TextBoxBP4", "TextBoxBP8", "TextBoxBP12", "TextBoxBP16", "TextBoxBP20", "TextBoxBP24", "TCB_TextBox204", "TCB_TextBox208",
                 "TCB_TextBox212", "TCB_TextBox216", "TCB_TextBox220", "TCB_TextBox224"
                e.Handled = General.TextBoxNumbersAndDashOnly(e)
            Case "TextBox101", "TextBox212", "TextBox213", "TextBox214", "TextBox215", "TextBox103", "TextBox104", "TextBox105", "TextBox106"
                ' The scanner character filter runs first for every name in this list.
                e.Handled = ScannerLegalCharactersOnly(e)
                ' For TextBox101 with a MaxLength of 3 the result is overwritten by the
                ' digits-only test, so that box then accepts nothing but digits.
                If Name = "TextBox101" Then
                    Dim tb As TextBox = CType(sender, TextBox)
                    If tb.MaxLength = 3 Then e.Handled = TextBoxNumbersOnly(e)
                End If
            ' Signed decimal boxes: the decimal latitude and longitude values and the two GM
            ' values, all of which are later formatted to six places.
            Case "TextBox_LC_1", "TextBox_LC_5", "TextBox112", "TextBox113", "TextBoxGM1", "TextBoxGM2"
                e.Handled = TextBoxNumbersAndDashPeriodOnly(e)
            ' The first of the three location parts, whose text comes from ConvertDEGtoDMS1's
            ' first element and is formatted by FormatLocationDegrees; a dash allows a sign.
            Case "TextBox_LC_2", "TextBox_LC_6", "TextBox112_1", "TextBox113_1"
                e.Handled = TextBoxNumbersAndDashOnly(e)
            ' The middle part, formatted later by FormatLocationMinutes, takes digits only.
            Case "TextBox_LC_3", "TextBox_LC_7", "TextBox112_2", "TextBox113_2"
                e.Handled = TextBoxNumbersOnly(e)
            ' The last part, formatted later by FormatLocationSeconds, may carry a decimal point.
            Case "TextBox_LC_4", "TextBox_LC_8", "TextBox112_3", "TextBox113_3"
                e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
            ' An empty case: TextBoxFR1 matches here and does nothing, and VB Select Case never
            ' falls through, so it does not get TextBoxFR2's Tag-based filtering.
            Case "TextBoxFR1"
            Case "TextBoxFR2"
                ' Tag is read into a String through implicit conversion; a Tag that is Nothing or
                ' not one of the listed values matches no case and leaves every key accepted.
                Dim tb As TextBox = CType(sender, TextBox)
                Dim tag As String = tb.Tag
                Select Case tag
                    Case "NAME"
                        e.Handled = General.ScannerLegalCharactersOnly(e)
                    Case "FREQUENCY"
                        e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
                    Case "NUMBERS"
                        e.Handled = TextBoxNumbersOnly(e)
                    Case "TGID"
                        e.Handled = TextBoxNumbersDashiAFhOnly(e)
                    Case "LATITUDE", "LONGITUDE"
                        e.Handled = TextBoxNumbersAndDashPeriodOnly(e)
                    Case "DATE"
                        e.Handled = TextBoxNumbersDashColunSpaceOnly(e)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors a decimal coordinate into its three part boxes and back. Writing another box's Text
    ''' raises that box's TextChanged; LocationRecursion is set before the write and cleared after
    ''' so the reverse handler exits at once instead of rewriting the box that started the change.
    ''' The flag lives on Main.DynDB_B, so it is shared by every instance.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        With Main.DynDB_B
            Select Case Name
                Case "TextBox112"
                    If .LocationRecursion Then Exit Sub
                    .LocationRecursion = True
                    ' The second argument is True for the TextBox112 group and False for the
                    ' TextBox113 group, matching the latitude and longitude range messages used
                    ' when focus is lost. Values are read from Main.DynDB_B's controls, not from
                    ' Me.
                    Dim y As String() = convertDEG_DMS.ConvertDEGtoDMS1(.TextBox112.Text, True)
                    .TextBox112_1.Text = y(0)
                    .TextBox112_2.Text = y(1)
                    .TextBox112_3.Text = y(2)
                    .LocationRecursion = False
                Case "TextBox113"
                    If .LocationRecursion Then Exit Sub
                    .LocationRecursion = True
                    Dim y As String() = convertDEG_DMS.ConvertDEGtoDMS1(.TextBox113.Text, False)
                    .TextBox113_1.Text = y(0)
                    .TextBox113_2.Text = y(1)
                    .TextBox113_3.Text = y(2)
                    .LocationRecursion = False
                Case "TextBox112_1", "TextBox112_2", "TextBox112_3"
                    If .LocationRecursion Then Exit Sub
                    .LocationRecursion = True
                    ' A change in any one part rebuilds the decimal value from all three current
                    ' part texts.
                    .TextBox112.Text = convertDEG_DMS.ConvertDMStoDEG1(.TextBox112_1.Text, .TextBox112_2.Text, .TextBox112_3.Text)
                    .LocationRecursion = False
                Case "TextBox113_1", "TextBox113_2", "TextBox113_3"
                    If .LocationRecursion Then Exit Sub
                    .LocationRecursion = True
                    .TextBox113.Text = convertDEG_DMS.ConvertDMStoDEG1(.TextBox113_1.Text, .TextBox113_2.Text, .TextBox113_3.Text)
                    .LocationRecursion = False
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Trims, formats and range-checks the entry by name. Each assignment to Text raises
    ''' TextChanged, so for the location boxes the reformatted value is mirrored again through the
    ''' sync above. Val starts at 0 and HexStr holds a value that is never read.
    ''' </summary>
    Private Sub TextBox_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        Dim HexStr As String
        Dim Val As Double
        ' TextBox101 is skipped entirely; TextBox103 to TextBox106 simply match no case below.
        If Name = "TextBox101" Then Exit Sub

        Select Case Name
            Case "TCB_TextBox201", "TCB_TextBox202", "TCB_TextBox205", "TCB_TextBox206", "TCB_TextBox209", "TCB_TextBox210", "TCB_TextBox213",
                 "TCB_TextBox214", "TCB_TextBox217", "TCB_TextBox218", "TCB_TextBox221", "TCB_TextBox222"
                ' Formatting runs only on non-empty text, so a blank box stays blank.
                Text = Text.Trim
                If Text <> String.Empty Then Text = General.FormatBaseFreqA(Text)
            Case "TextBox140", "TextBox143", "TextBox146", "TextBox1501"
                Text = Text.Trim
                If Text <> String.Empty Then Text = General.FormatFreq1(Text)
            Case "TCB_TextBox203", "TCB_TextBox207", "TCB_TextBox211", "TCB_TextBox215", "TCB_TextBox219", "TCB_TextBox223", "TextBox141",
                 "TextBox144", "TextBox147"
                Text = Text.Trim
                If Text <> String.Empty Then Text = General.FormatSpaceFreqA(Text)
            ' IsNumericStr guards CInt against non-numeric text. Only the upper limit is tested
            ' because KeyPress lets only digits into these boxes. When the limit is exceeded the
            ' text is left unchanged and focus is pulled back so the user must correct it.
            Case "TCB_TextBox101"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 14 Then
                        Message(Me, "Block 0 Must Be a Size Code Between 0 And 14", False)
                        Focus()
                    End If
                End If
            Case "TCB_TextBox102"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 11 Then
                        Message(Me, "Block 1 Must Be a Size Code Between 0 And 11", False)
                        Focus()
                    End If
                End If
            Case "TCB_TextBox103"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 12 Then
                        Message(Me, "Block 2 Must Be a Size Code Between 0 And 12", False)
                        Focus()
                    End If
                End If
            Case "TCB_TextBox104"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 11 Then
                        Message(Me, "Block 3 Must Be a Size Code Between 0 And 11", False)
                        Focus()
                    End If
                End If
            Case "TCB_TextBox105"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 13 Then
                        Message(Me, "Block 4 Must Be a Size Code Between 0 And 13", False)
                        Focus()
                    End If
                End If
            Case "TCB_TextBox106"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 11 Then
                        Message(Me, "Block 5 Must Be a Size Code Between 0 And 11", False)
                        Focus()
                    End If
                End If
            Case "TCB_TextBox107"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 12 Then
                        Message(Me, "Block 6 Must Be a Size Code Between 0 And 12", False)
                        Focus()
                    End If
                End If
            Case "TCB_TextBox108"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 11 Then
                        Message(Me, "Block 7 Must Be a Size Code Between 0 And 11", False)
                        Focus()
                    End If
                End If
            Case "TextBox212", "TextBox213", "TextBox214", "TextBox215"
                Exit Sub
            ' Unlike the TCB frequency boxes, a blank entry here is replaced with "0.0000" instead
            ' of staying empty.
            Case "TextBoxBP1", "TextBoxBP2", "TextBoxBP5", "TextBoxBP6", "TextBoxBP9", "TextBoxBP10",
                 "TextBoxBP13", "TextBoxBP14", "TextBoxBP17", "TextBoxBP18", "TextBoxBP21", "TextBoxBP22"
                Text = Text.Trim
                If Text <> String.Empty Then
                    Text = General.FormatFreq1(Text)
                Else : Text = "0.0000"
                End If
            Case "TextBoxP25BP1", "TextBoxP25BP3", "TextBoxP25BP5", "TextBoxP25BP7", "TextBoxP25BP9", "TextBoxP25BP11", "TextBoxP25BP13", "TextBoxP25BP15", "TextBoxP25BP17",
                                   "TextBoxP25BP19", "TextBoxP25BP21", "TextBoxP25BP23", "TextBoxP25BP25", "TextBoxP25BP27", "TextBoxP25BP29", "TextBoxP25BP31"
                ' A blank entry becomes "0.00000" before the range test below.
                Text = Text.Trim
                If Text <> String.Empty Then
                    Text = General.FormatFreq3(Text)
                Else : Text = "0.00000"
                End If
                ' The value is divided into steps of 0.000005 and converted with CInt only to test
                ' that it fits in Int32; the hex text is discarded. CInt overflows above about
                ' 10737.418 (2147483647.5 × 0.000005), and CDbl fails on non-numeric text; either
                ' exception resets the box to "0.00000", shows the message and refocuses.
                Try
                    HexStr = (CInt(CDbl(Text) / 0.000005)).ToString("X")
                Catch ex As Exception
                    Text = "0.00000"
                    Message(Me, "Value Out Of Range", False)
                    Focus()
                End Try
            Case "TextBoxP25BP2", "TextBoxP25BP4", "TextBoxP25BP6", "TextBoxP25BP8", "TextBoxP25BP10", "TextBoxP25BP12", "TextBoxP25BP14", "TextBoxP25BP16", "TextBoxP25BP18",
                                  "TextBoxP25BP20", "TextBoxP25BP22", "TextBoxP25BP24", "TextBoxP25BP26", "TextBoxP25BP28", "TextBoxP25BP30", "TextBoxP25BP32"
                Text = Text.Trim
                If Text <> String.Empty Then
                    Text = General.FormatFreq4(Text)
                Else : Text = "0.00000"
                End If
                ' The same fit test with steps of 0.125: for example 12.5 / 0.125 = 100, which
                ' CInt accepts. Anything above about 268435455.9 overflows and is reset to
                ' "0.00000".
                Try
                    HexStr = (CInt(CDbl(Text) / 0.125)).ToString("X")
                Catch ex As Exception
                    Text = "0.00000"
                    Message(Me, "Value Out Of Range", False)
                    Focus()
                End Try
            ' An out-of-range offset only produces the message and refocus; the text is still
            ' normalised below. Blank becomes "0", and a numeric entry is passed through CInt so
            ' "007" becomes "7" and "-05" becomes "-5".
            Case "TextBoxBP4", "TextBoxBP8", "TextBoxBP12", "TextBoxBP16", "TextBoxBP20", "TextBoxBP24"
                Text = Text.Trim
                If IsNumericStr(Text) Then
                    If CInt(Text) > 1023 OrElse CInt(Text) < -1023 Then
                        Message(Me, "Offset Must Be a Numbert Between -1023 And 1023", False)
                        Focus()
                    End If
                End If
                If Text = String.Empty Then
                    Text = "0"
                ElseIf IsNumericStr(Text) Then
                    Text = (CInt(Text)).ToString
                End If
            ' Val stays 0 when the text is not numeric, so blank or unparsable input becomes
            ' "0.000000"; " 45.5" becomes "45.500000". An out-of-range value is reset to
            ' "0.000000" through Main.DynDB_B, which also resyncs the three part boxes.
            Case "TextBox112"
                Text = Text.Trim
                If IsNumericStr(Text) Then Val = CDbl(Text)
                Text = Val.ToString("F6")
                Select Case Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Text) Then
                            Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                            Main.DynDB_B.TextBox112.Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Text) Then
                            If CDbl(Text) > 90 OrElse CDbl(Text) < -90 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                Main.DynDB_B.TextBox112.Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' Formatting this part raises TextChanged, which rebuilds TextBox112 from the three
            ' parts; the check then validates that rebuilt decimal value rather than the part
            ' itself. A blank decimal box passes without a message.
            Case "TextBox112_1"
                Text = Text.Trim
                Text = General.FormatLocationDegrees(Text, True)
                Select Case Main.DynDB_B.TextBox112.Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Main.DynDB_B.TextBox112.Text) Then
                            Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                            Main.DynDB_B.TextBox112.Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Main.DynDB_B.TextBox112.Text) Then
                            If CDbl(Main.DynDB_B.TextBox112.Text) > 90 OrElse CDbl(Main.DynDB_B.TextBox112.Text) < -90 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                Main.DynDB_B.TextBox112.Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' Same pattern for the middle latitude part: format it, let the sync rebuild
            ' TextBox112, then check that value.
            Case "TextBox112_2"
                Text = Text.Trim
                Text = General.FormatLocationMinutes(Text)
                Select Case Main.DynDB_B.TextBox112.Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Main.DynDB_B.TextBox112.Text) Then
                            Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                            Main.DynDB_B.TextBox112.Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Main.DynDB_B.TextBox112.Text) Then
                            If CDbl(Main.DynDB_B.TextBox112.Text) > 90 OrElse CDbl(Main.DynDB_B.TextBox112.Text) < -90 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                Main.DynDB_B.TextBox112.Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' Same pattern for the last latitude part.
            Case "TextBox112_3"
                Text = Text.Trim
                Text = General.FormatLocationSeconds(Text)
                Select Case Main.DynDB_B.TextBox112.Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Main.DynDB_B.TextBox112.Text) Then
                            Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                            Main.DynDB_B.TextBox112.Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Main.DynDB_B.TextBox112.Text) Then
                            If CDbl(Main.DynDB_B.TextBox112.Text) > 90 OrElse CDbl(Main.DynDB_B.TextBox112.Text) < -90 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                Main.DynDB_B.TextBox112.Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' Longitude counterpart of the TextBox112 case, with limits of -180 and 180.
            Case "TextBox113"
                Text = Text.Trim
                If IsNumericStr(Text) Then Val = CDbl(Text)
                Text = Val.ToString("F6")
                Select Case Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Text) Then
                            Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                            Main.DynDB_B.TextBox113.Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Text) Then
                            If CDbl(Text) > 180 OrElse CDbl(Text) < -180 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                Main.DynDB_B.TextBox113.Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' FormatLocationDegrees gets False here, the longitude counterpart of the True used
            ' for the first latitude part; the rebuilt TextBox113 is then checked against ±180.
            Case "TextBox113_1"
                Text = Text.Trim
                Text = General.FormatLocationDegrees(Text, False)
                Select Case Main.DynDB_B.TextBox113.Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Main.DynDB_B.TextBox113.Text) Then
                            Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                            Main.DynDB_B.TextBox113.Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Main.DynDB_B.TextBox113.Text) Then
                            If CDbl(Main.DynDB_B.TextBox113.Text) > 180 OrElse CDbl(Main.DynDB_B.TextBox113.Text) < -180 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                Main.DynDB_B.TextBox113.Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' Same pattern for the middle longitude part.
            Case "TextBox113_2"
                Text = Text.Trim
                Text = General.FormatLocationMinutes(Text)
                Select Case Main.DynDB_B.TextBox113.Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Main.DynDB_B.TextBox113.Text) Then
                            Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                            Main.DynDB_B.TextBox113.Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Main.DynDB_B.TextBox113.Text) Then
                            If CDbl(Main.DynDB_B.TextBox113.Text) > 180 OrElse CDbl(Main.DynDB_B.TextBox113.Text) < -180 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                Main.DynDB_B.TextBox113.Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' Same pattern for the last longitude part.
            Case "TextBox113_3"
                Text = Text.Trim
                Text = General.FormatLocationSeconds(Text)
                Select Case Main.DynDB_B.TextBox113.Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Main.DynDB_B.TextBox113.Text) Then
                            Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                            Main.DynDB_B.TextBox113.Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Main.DynDB_B.TextBox113.Text) Then
                            If CDbl(Main.DynDB_B.TextBox113.Text) > 180 OrElse CDbl(Main.DynDB_B.TextBox113.Text) < -180 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                Main.DynDB_B.TextBox113.Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' Formats and checks like TextBox112 but resets its own Text; it has no part boxes,
            ' since TextChanged does not list it.
            Case "TextBoxGM1"
                Text = Text.Trim
                If IsNumericStr(Text) Then Val = CDbl(Text)
                Text = Val.ToString("F6")
                Select Case Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Text) Then
                            Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                            Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Text) Then
                            If CDbl(Text) > 90 OrElse CDbl(Text) < -90 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            ' Longitude counterpart of TextBoxGM1 with limits of -180 and 180.
            Case "TextBoxGM2"
                Text = Text.Trim
                If IsNumericStr(Text) Then Val = CDbl(Text)
                Text = Val.ToString("F6")
                Select Case Text
                    Case String.Empty
                    Case Else
                        If Not IsNumericStr(Text) Then
                            Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                            Text = "0.000000"
                            Exit Sub
                        ElseIf IsNumericStr(Text) Then
                            If CDbl(Text) > 180 OrElse CDbl(Text) < -180 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                Text = "0.000000"
                                Exit Sub
                            End If
                        End If
                End Select
            Case "TextBoxFR1"
            Case "TextBoxFR2"
                ' Focus-loss handling depends on Tag; NAME, NUMBERS and TGID boxes get none.
                Dim tb As TextBox = CType(sender, TextBox)
                Dim tag As String = tb.Tag
                Select Case tag
                    Case "FREQUENCY"
                        Text = Text.Trim
                        ' A blank frequency is allowed and left empty.
                        If Text = String.Empty Then Exit Sub
                        ' OrElse ensures FormatFreq1 and ValidateFrequency only see numeric text.
                        ' On failure the typed value is kept for the message, the box is reset to
                        ' "0.0000" and focus returns; on success the formatted value is stored.
                        If Not IsNumericStr(Text) OrElse Not General.ValidateFrequency(General.FormatFreq1(Text)) Then
                            Dim Temp As String = Text
                            Text = "0.0000"
                            Message(Me, Temp & " " & General.MessageFrequencyRange(), False)
                            Focus()
                        Else
                            Text = General.FormatFreq1(Text)
                        End If
                    Case "LATITUDE"
                        Text = Text.Trim
                        ' AndAlso and the IsNumericStr test ensure CDbl only runs on numeric text.
                        ' A valid value is kept as typed, without the six-place formatting used
                        ' for TextBox112.
                        If Not Text = String.Empty AndAlso (Not IsNumericStr(Text) OrElse (IsNumericStr(Text) AndAlso (CDbl(Text) > 90 OrElse CDbl(Text) < -90))) Then
                            Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                            Text = "0.000000"
                            Focus()
                        End If
                    Case "LONGITUDE"
                        Text = Text.Trim
                        If Not Text = String.Empty AndAlso (Not IsNumericStr(Text) OrElse (IsNumericStr(Text) AndAlso (CDbl(Text) > 180 OrElse CDbl(Text) < -180))) Then
                            Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                            Text = "0.000000"
                            Focus()
                        End If
                    Case "DATE"
                        Text = Text.Trim
                        ' An invalid date shows the message and refocuses but leaves the typed
                        ' text in place.
                        If Not Text = String.Empty AndAlso Not General.MyIsDate(Text) Then
                            Message(Me, "Invalid Time Format", False)
                            Focus()
                        End If
                End Select
        End Select
    End Sub

End Class
