' Restricts and normalizes what the user types into named text boxes, and keeps a decimal-degree
' latitude and longitude in step with their degree/minute/second parts. The KeyPress handler picks
' a character filter from the control's Name (or, for TextBoxFR2, from its Tag), and LostFocus
' trims, reformats and range-checks the finished value. TextChanged copies edits between the
' decimal box and its three part boxes on Main.DynDB_C. A LocationRecursion flag shared through
' Main.DynDB_C stops those copies from triggering each other. Option Compare Text makes every Name
' and Tag match below case-insensitive, so "unitid" selects the same branch as "UnitID".
Option Compare Text

Imports System.Windows.Forms

Public Class MyTextBox_C
    Inherits DMTextBox

    ''' <summary>
    ''' Each helper's Boolean result goes into e.Handled, so a True result drops the typed character
    ''' before it reaches the box. Names not listed here get no filtering.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Select Case Name
            Case "TextBox_TP1_1", "TextBoxNewFavorite"
                e.Handled = ScannerLegalCharactersOnly_C(e)
            Case "TextBox_TP12_1", "TextBox_TP12_2"
                e.Handled = TextBoxNumbersAndDashPeriodOnly(e)
            Case "TextBox_TP12_3", "TextBox_TP12_6", "TextBox_TP12_9"
                e.Handled = TextBoxNumbersAndPeriodOnly(e)
            ' A box named TextBoxFR1 matches this empty case and is left unfiltered; only
            ' TextBoxFR2 chooses its filter from the Tag.
            Case "TextBoxFR1"
            Case "TextBoxFR2"
                With CType(sender, TextBox)
                    ' The Tag names the kind of field, so one control name can serve several input
                    ' types. A Tag that matches none of these cases leaves typing unfiltered.
                    Select Case CStr(.Tag)
                        Case "NAME"
                            e.Handled = ScannerLegalCharactersOnly_C(e)
                        Case "FREQUENCY"
                            e.Handled = TextBoxNumbersAndPeriodOnly(e)
                        Case "NUMBERS"
                            e.Handled = TextBoxNumbersOnly(e)
                        Case "TGID"
                            e.Handled = TextBoxNumbersDashiAFhOnly(e)
                        Case "LATITUDE", "LONGITUDE"
                            e.Handled = TextBoxNumbersAndDashPeriodOnly(e)
                        Case "RANGE"
                            e.Handled = TextBoxNumbersAndPeriodOnly(e)
                        Case "DATE"
                            e.Handled = TextBoxNumbersDashColunSpaceOnly(e)
                        Case "UnitID"
                            e.Handled = TextBoxNumbersAndDashOnly(e)
                    End Select
                End With
            Case "RedText", "GreenText", "BlueText", "HueText", "SaturationText", "BrightnessText"
                e.Handled = TextBoxNumbersOnly(e)
            Case "RGBHexText"
                e.Handled = TextBoxNumbersAFOnly(e)
            Case "TextBox_FrmSelectScanner", "TextBox_TP12_5", "TextBox_TP12_8"
                e.Handled = TextBoxNumbersOnly(e)
            Case "TextBox_TP12_4", "TextBox_TP12_7"
                e.Handled = TextBoxNumbersAndDashOnly(e)
        End Select
    End Sub

    ''' <summary>
    ''' Two-way link between each decimal box (TP12_1 latitude, TP12_2 longitude) and its degree,
    ''' minute and second boxes (TP12_4 to 6 and TP12_7 to 9). Writing to a linked box raises its
    ''' own TextChanged. The shared LocationRecursion flag is set before those writes and cleared
    ''' after, so the follow-on events exit at once instead of writing back.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        With Main.DynDB_C
            Select Case Name
                Case "TextBox_TP12_1"
                    If .LocationRecursion Then Exit Sub
                    .LocationRecursion = True
                    ' The True argument selects the latitude conversion and False the longitude
                    ' one. Elements 0, 1 and 2 go to the degree, minute and second boxes, matching
                    ' the formatters LostFocus applies to those boxes.
                    Dim DMS() As String = ConvertDEG_DMS.ConvertDEGtoDMS1(Text, True)
                    .TextBox_TP12_4.Text = DMS(0)
                    .TextBox_TP12_5.Text = DMS(1)
                    .TextBox_TP12_6.Text = DMS(2)
                    .LocationRecursion = False
                Case "TextBox_TP12_2"
                    If .LocationRecursion Then Exit Sub
                    .LocationRecursion = True
                    Dim DMS() As String = ConvertDEG_DMS.ConvertDEGtoDMS1(Text, False)
                    .TextBox_TP12_7.Text = DMS(0)
                    .TextBox_TP12_8.Text = DMS(1)
                    .TextBox_TP12_9.Text = DMS(2)
                    .LocationRecursion = False
                ' A change in any one part rebuilds the decimal value from all three parts.
                ' Editing the minutes alone still uses the current degree and second text.
                Case "TextBox_TP12_4", "TextBox_TP12_5", "TextBox_TP12_6"
                    If .LocationRecursion Then Exit Sub
                    .LocationRecursion = True
                    .TextBox_TP12_1.Text = ConvertDEG_DMS.ConvertDMStoDEG1(.TextBox_TP12_4.Text, .TextBox_TP12_5.Text, .TextBox_TP12_6.Text)
                    .LocationRecursion = False
                Case "TextBox_TP12_7", "TextBox_TP12_8", "TextBox_TP12_9"
                    If .LocationRecursion Then Exit Sub
                    .LocationRecursion = True
                    .TextBox_TP12_2.Text = ConvertDEG_DMS.ConvertDMStoDEG1(.TextBox_TP12_7.Text, .TextBox_TP12_8.Text, .TextBox_TP12_9.Text)
                    .LocationRecursion = False
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Runs when the user leaves a box, so values are normalized and checked once editing is done
    ''' rather than on every keystroke. Error paths reset the value to "0.000000" and show a
    ''' message.
    ''' </summary>
    Private Sub TextBox_LostFocus(sender As Object, e As EventArgs) Handles MyBase.LostFocus
        With Main.DynDB_C
            Select Case Name
                Case "TextBox_TP12_1"
                    Text = Text.Trim
                    Dim Temp As Double
                    ' Text that is not numeric leaves Temp at its default of 0. "45.5" becomes
                    ' "45.500000", while "abc" becomes "0.000000". The range check below then
                    ' compares against ±90.
                    If IsNumericStr(Text) Then Temp = CDbl(Text)
                    Text = Temp.ToString("F6")
                    Select Case Text
                        Case String.Empty
                        Case Else
                            If Not IsNumericStr(Text) OrElse CDbl(Text) > 90.0 OrElse CDbl(Text) < -90.0 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                ' The reset goes through Main.DynDB_C's TextBox_TP12_1 rather than
                                ' Me.Text. That writes into the decimal box that TextChanged links
                                ' to the DMS boxes, so the parts can follow the reset value.
                                .TextBox_TP12_1.Text = "0.000000"
                            End If
                    End Select
                Case "TextBox_TP12_2"
                    Text = Text.Trim
                    Dim TempStr2 As Double
                    If IsNumericStr(Text) Then TempStr2 = CDbl(Text)
                    ' Same normalization as latitude, but the later check allows ±180. For
                    ' example, "-122.4" becomes "-122.400000" and passes.
                    Text = TempStr2.ToString("F6")
                    Select Case Text
                        Case String.Empty
                        Case Else
                            If Not IsNumericStr(Text) OrElse CDbl(Text) > 180.0 OrElse CDbl(Text) < -180.0 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                .TextBox_TP12_2.Text = "0.000000"
                            End If
                    End Select
                Case "TextBox_TP12_3"
                    Text = Text.Trim
                    Text = FormatLocationRange(Text)
                Case "TextBox_TP12_4"
                    Text = Text.Trim
                    ' Assigning the formatted text raises TextChanged, which rebuilds
                    ' TextBox_TP12_1 from the three latitude parts. The check below therefore
                    ' tests the combined decimal value, not just this part.
                    Text = FormatLocationDegrees(Text, True)
                    Select Case .TextBox_TP12_1.Text
                        Case String.Empty
                        Case Else
                            If Not IsNumericStr(.TextBox_TP12_1.Text) OrElse CDbl(.TextBox_TP12_1.Text) > 90.0 OrElse CDbl(.TextBox_TP12_1.Text) < -90.0 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                .TextBox_TP12_1.Text = "0.000000"
                            End If
                    End Select
                Case "TextBox_TP12_5"
                    Text = Text.Trim
                    Text = FormatLocationMinutes(Text)
                    ' The minutes part is never range-checked on its own. Only the decimal
                    ' latitude it feeds into is checked against ±90.
                    Select Case .TextBox_TP12_1.Text
                        Case String.Empty
                        Case Else
                            If Not IsNumericStr(.TextBox_TP12_1.Text) OrElse CDbl(.TextBox_TP12_1.Text) > 90.0 OrElse CDbl(.TextBox_TP12_1.Text) < -90.0 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                .TextBox_TP12_1.Text = "0.000000"
                            End If
                    End Select
                Case "TextBox_TP12_6"
                    Text = Text.Trim
                    Text = FormatLocationSeconds(Text)
                    Select Case .TextBox_TP12_1.Text
                        Case String.Empty
                        Case Else
                            If Not IsNumericStr(.TextBox_TP12_1.Text) OrElse CDbl(.TextBox_TP12_1.Text) > 90.0 OrElse CDbl(.TextBox_TP12_1.Text) < -90.0 Then
                                Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                .TextBox_TP12_1.Text = "0.000000"
                            End If
                    End Select
                Case "TextBox_TP12_7"
                    Text = Text.Trim
                    ' The False argument formats the degree part as longitude. The combined
                    ' TextBox_TP12_2 value is then checked against ±180.
                    Text = FormatLocationDegrees(Text, False)
                    Select Case .TextBox_TP12_2.Text
                        Case String.Empty
                        Case Else
                            If Not IsNumericStr(.TextBox_TP12_2.Text) OrElse CDbl(.TextBox_TP12_2.Text) > 180.0 OrElse CDbl(.TextBox_TP12_2.Text) < -180.0 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                .TextBox_TP12_2.Text = "0.000000"
                            End If
                    End Select
                Case "TextBox_TP12_8"
                    Text = Text.Trim
                    Text = FormatLocationMinutes(Text)
                    Select Case .TextBox_TP12_2.Text
                        Case String.Empty
                        Case Else
                            If Not IsNumericStr(.TextBox_TP12_2.Text) OrElse CDbl(.TextBox_TP12_2.Text) > 180.0 OrElse CDbl(.TextBox_TP12_2.Text) < -180.0 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                .TextBox_TP12_2.Text = "0.000000"
                            End If
                    End Select
                Case "TextBox_TP12_9"
                    Text = Text.Trim
                    Text = FormatLocationSeconds(Text)
                    Select Case .TextBox_TP12_2.Text
                        Case String.Empty
                        Case Else
                            If Not IsNumericStr(.TextBox_TP12_2.Text) OrElse CDbl(.TextBox_TP12_2.Text) > 180.0 OrElse CDbl(.TextBox_TP12_2.Text) < -180.0 Then
                                Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                .TextBox_TP12_2.Text = "0.000000"
                            End If
                    End Select
                ' TextBoxFR1 does nothing on leaving focus; only TextBoxFR2 is validated according
                ' to its Tag.
                Case "TextBoxFR1"
                Case "TextBoxFR2"
                    With CType(sender, TextBox)
                        Select Case CStr(.Tag)
                            Case "FREQUENCY"
                                Text = Text.Trim
                                ' An empty frequency is accepted as-is, so the field can be left
                                ' blank without an error.
                                If Text = String.Empty Then Exit Sub
                                ' A value is accepted only if it is numeric and its FormatFreq3_C
                                ' form passes ValidateFrequency. An accepted value is stored in
                                ' that formatted form.
                                If Not IsNumericStr(Text) OrElse Not ValidateFrequency(FormatFreq3_C(Text)) Then
                                    ' The typed text is kept before Text is overwritten, so the
                                    ' message can show the rejected entry next to the allowed
                                    ' range.
                                    Dim Temp As String = Text
                                    Text = "0.000000"
                                    Message(Me, Temp & " " & MessageFrequencyRange(), False)
                                    ' Focus is put back on the box so the user corrects the value
                                    ' before moving on.
                                    Focus()
                                Else
                                    Text = FormatFreq3_C(Text)
                                End If
                            Case "LATITUDE"
                                Text = Text.Trim
                                ' FormatLocation runs before the check, so the range test applies
                                ' to the formatted text. An empty result is allowed through.
                                Text = FormatLocation(Text)
                                Select Case Text
                                    Case String.Empty
                                    Case Else
                                        If Not IsNumericStr(Text) OrElse CDbl(Text) > 90.0 OrElse CDbl(Text) < -90.0 Then
                                            Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                                            Text = "0.000000"
                                            Focus()
                                        End If
                                End Select
                            Case "LONGITUDE"
                                Text = Text.Trim
                                Text = FormatLocation(Text)
                                Select Case Text
                                    Case String.Empty
                                    Case Else
                                        ' Same pattern as latitude with a ±180 limit. A failing
                                        ' value is replaced with "0.000000" and the box takes
                                        ' focus back.
                                        If Not IsNumericStr(Text) OrElse CDbl(Text) > 180.0 OrElse CDbl(Text) < -180.0 Then
                                            Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                                            Text = "0.000000"
                                            Focus()
                                        End If
                                End Select
                            Case "DATE"
                                Text = Text.Trim
                                ' A blank date is allowed. Any other text must satisfy MyIsDate,
                                ' or it is cleared and focus returns to the box.
                                If Not Text = String.Empty Then
                                    If Not MyIsDate(Text) Then
                                        Message(Me, "Invalid Time Format", False)
                                        Text = String.Empty
                                        Focus()
                                    End If
                                End If
                        End Select
                    End With
            End Select
        End With
    End Sub

End Class
