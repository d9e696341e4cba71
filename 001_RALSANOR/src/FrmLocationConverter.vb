' Converts latitude and longitude between decimal degrees and degrees/minutes/seconds, keeping two
' groups of text boxes in step. TextBox_LC_1 and TextBox_LC_5 hold decimal latitude and longitude,
' and TextBox_LC_2–4 and TextBox_LC_6–8 hold their degree, minute and second parts. TextChanged
' handlers convert in whichever direction the user typed through ConvertDEG_DMS, with the shared
' LocationRecursion flag stopping the write-back from converting again. LostFocus handlers tidy
' the edited box and range-check the decimal value, resetting it to zero with a message when it is
' out of range. The buttons copy either form to the clipboard.
Option Compare Text

Public Class FrmLocationConverter

    ''' <summary>
    ''' True only while a handler is writing into the opposite group of boxes, so that the
    ''' TextChanged events raised by those writes exit at once instead of converting back and
    ''' overwriting what the user is typing.
    ''' </summary>
    Dim LocationRecursion As Boolean

    Private Sub FrmConversion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Common_PS_RF.SetFormIcon(Me)
        ' Starts the form with focus set to a label rather than one of the input boxes.
        Me.ActiveControl = Label1

    End Sub

    ''' <summary>
    ''' Decimal latitude to D/M/S: the three array entries fill the degree, minute and second boxes
    ''' in that order. The Boolean is True here for latitude and False in the longitude handler.
    ''' </summary>
    Private Sub TextBox_LC_1_TextChanged(sender As Object, e As EventArgs) Handles TextBox_LC_1.TextChanged

        If LocationRecursion = True Then Exit Sub
        LocationRecursion = True

        Dim newtext() As String = ConvertDEG_DMS.ConvertDEGtoDMS1(TextBox_LC_1.Text, True)
        TextBox_LC_2.Text = newtext(0)
        TextBox_LC_3.Text = newtext(1)
        TextBox_LC_4.Text = newtext(2)

        LocationRecursion = False

    End Sub

    ''' <summary>
    ''' One handler serves all three latitude D/M/S boxes, so a change in any of them rebuilds the
    ''' decimal latitude from all three current texts.
    ''' </summary>
    Private Sub TextBox_LC_2_TextChanged(sender As Object, e As EventArgs) Handles TextBox_LC_2.TextChanged, TextBox_LC_3.TextChanged, TextBox_LC_4.TextChanged

        If LocationRecursion = True Then Exit Sub
        LocationRecursion = True

        TextBox_LC_1.Text = ConvertDEG_DMS.ConvertDMStoDEG1(TextBox_LC_2.Text, TextBox_LC_3.Text, TextBox_LC_4.Text)
        LocationRecursion = False

    End Sub

    Private Sub TextBox_LC_5_TextChanged(sender As Object, e As EventArgs) Handles TextBox_LC_5.TextChanged

        If LocationRecursion = True Then Exit Sub
        LocationRecursion = True

        ' Same as the latitude path, with False selecting longitude handling in the converter.
        Dim newtext() As String = ConvertDEG_DMS.ConvertDEGtoDMS1(TextBox_LC_5.Text, False)
        TextBox_LC_6.Text = newtext(0)
        TextBox_LC_7.Text = newtext(1)
        TextBox_LC_8.Text = newtext(2)

        LocationRecursion = False

    End Sub

    ''' <summary>
    ''' Rebuilds the decimal longitude from all three longitude D/M/S boxes whenever any of them
    ''' changes.
    ''' </summary>
    Private Sub TextBox_LC_6_TextChanged(sender As Object, e As EventArgs) Handles TextBox_LC_6.TextChanged, TextBox_LC_7.TextChanged, TextBox_LC_8.TextChanged

        If LocationRecursion = True Then Exit Sub
        LocationRecursion = True

        TextBox_LC_5.Text = ConvertDEG_DMS.ConvertDMStoDEG1(TextBox_LC_6.Text, TextBox_LC_7.Text, TextBox_LC_8.Text)
        LocationRecursion = False

    End Sub

    ''' <summary>
    ''' Normalises the decimal latitude to six places. Text that is not numeric leaves Value at 0,
    ''' so "abc" becomes "0.000000" and "45.5" becomes "45.500000". Each rewrite of Text raises
    ''' TextChanged, which refreshes the D/M/S boxes from the new value.
    ''' </summary>
    Private Sub TextBox_LC_1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LC_1.LostFocus

        TextBox_LC_1.Text = TextBox_LC_1.Text.Trim()

        Dim Value As Double
        If Common_PS_RF.IsNumericStr(TextBox_LC_1.Text) = True Then Value = CDbl(TextBox_LC_1.Text)
        TextBox_LC_1.Text = Value.ToString("F6")

        ' After the F6 formatting the text is never empty, so in practice only the range test
        ' applies: "95" becomes "95.000000", fails the 90 limit, and is reset to "0.000000".
        Select Case TextBox_LC_1.Text
            Case String.Empty
            Case Else
                If Common_PS_RF.IsNumericStr(TextBox_LC_1.Text) = False OrElse CDbl(TextBox_LC_1.Text) > 90.0 OrElse CDbl(TextBox_LC_1.Text) < -90.0 Then
                    Common_PS_RF.Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                    TextBox_LC_1.Text = "0.000000"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Formats the degrees part, then checks the decimal latitude that TextChanged has just derived
    ''' from the D/M/S boxes. An out-of-range result is reset, and that reset flows back to the
    ''' D/M/S boxes through TextBox_LC_1's TextChanged.
    ''' </summary>
    Private Sub TextBox_LC_2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LC_2.LostFocus

        TextBox_LC_2.Text = TextBox_LC_2.Text.Trim()
        TextBox_LC_2.Text = General.FormatLocationDegrees(TextBox_LC_2.Text, True)

        Select Case TextBox_LC_1.Text
            Case String.Empty
            Case Else
                If Common_PS_RF.IsNumericStr(TextBox_LC_1.Text) = False OrElse CDbl(TextBox_LC_1.Text) > 90.0 OrElse CDbl(TextBox_LC_1.Text) < -90.0 Then
                    Common_PS_RF.Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                    TextBox_LC_1.Text = "0.000000"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Same check as the degrees box, after the minutes part is formatted.
    ''' </summary>
    Private Sub TextBox_LC_3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LC_3.LostFocus

        TextBox_LC_3.Text = TextBox_LC_3.Text.Trim()
        TextBox_LC_3.Text = General.FormatLocationMinutes(TextBox_LC_3.Text)

        Select Case TextBox_LC_1.Text
            Case String.Empty
            Case Else
                If Common_PS_RF.IsNumericStr(TextBox_LC_1.Text) = False OrElse CDbl(TextBox_LC_1.Text) > 90.0 OrElse CDbl(TextBox_LC_1.Text) < -90.0 Then
                    Common_PS_RF.Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                    TextBox_LC_1.Text = "0.000000"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Same check again, after the seconds part is formatted.
    ''' </summary>
    Private Sub TextBox_LC_4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LC_4.LostFocus

        TextBox_LC_4.Text = TextBox_LC_4.Text.Trim()
        TextBox_LC_4.Text = General.FormatLocationSeconds(TextBox_LC_4.Text)

        Select Case TextBox_LC_1.Text
            Case String.Empty
            Case Else
                If Common_PS_RF.IsNumericStr(TextBox_LC_1.Text) = False OrElse CDbl(TextBox_LC_1.Text) > 90.0 OrElse CDbl(TextBox_LC_1.Text) < -90.0 Then
                    Common_PS_RF.Message(Me, "Latitude Must Be In The Range Of -90 To 90", False)
                    TextBox_LC_1.Text = "0.000000"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Longitude counterpart of the latitude LostFocus handler, using a ±180 range. For example,
    ''' "-200" becomes "-200.000000", is rejected, and is reset to "0.000000".
    ''' </summary>
    Private Sub TextBox_LC_5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LC_5.LostFocus

        TextBox_LC_5.Text = TextBox_LC_5.Text.Trim()

        Dim Value As Double
        If Common_PS_RF.IsNumericStr(TextBox_LC_5.Text) = True Then Value = CDbl(TextBox_LC_5.Text)
        TextBox_LC_5.Text = Value.ToString("F6")

        Select Case TextBox_LC_5.Text
            Case String.Empty
            Case Else
                If Common_PS_RF.IsNumericStr(TextBox_LC_5.Text) = False OrElse CDbl(TextBox_LC_5.Text) > 180.0 OrElse CDbl(TextBox_LC_5.Text) < -180.0 Then
                    Common_PS_RF.Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                    TextBox_LC_5.Text = "0.000000"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Formats the longitude degrees, with False matching the longitude flag, then range-checks the
    ''' derived decimal longitude.
    ''' </summary>
    Private Sub TextBox_LC_6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LC_6.LostFocus

        TextBox_LC_6.Text = TextBox_LC_6.Text.Trim()
        TextBox_LC_6.Text = General.FormatLocationDegrees(TextBox_LC_6.Text, False)

        Select Case TextBox_LC_5.Text
            Case String.Empty
            Case Else
                If Common_PS_RF.IsNumericStr(TextBox_LC_5.Text) = False OrElse CDbl(TextBox_LC_5.Text) > 180.0 OrElse CDbl(TextBox_LC_5.Text) < -180.0 Then
                    Common_PS_RF.Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                    TextBox_LC_5.Text = "0.000000"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Formats the longitude minutes, then applies the same ±180 check to the decimal longitude.
    ''' </summary>
    Private Sub TextBox_LC_7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LC_7.LostFocus

        TextBox_LC_7.Text = TextBox_LC_7.Text.Trim()
        TextBox_LC_7.Text = General.FormatLocationMinutes(TextBox_LC_7.Text)

        Select Case TextBox_LC_5.Text
            Case String.Empty
            Case Else
                If Common_PS_RF.IsNumericStr(TextBox_LC_5.Text) = False OrElse CDbl(TextBox_LC_5.Text) > 180.0 OrElse CDbl(TextBox_LC_5.Text) < -180.0 Then
                    Common_PS_RF.Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                    TextBox_LC_5.Text = "0.000000"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Formats the longitude seconds, then applies the same ±180 check to the decimal longitude.
    ''' </summary>
    Private Sub TextBox_LC_8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_LC_8.LostFocus

        TextBox_LC_8.Text = TextBox_LC_8.Text.Trim()
        TextBox_LC_8.Text = General.FormatLocationSeconds(TextBox_LC_8.Text)

        Select Case TextBox_LC_5.Text
            Case String.Empty
            Case Else
                If Common_PS_RF.IsNumericStr(TextBox_LC_5.Text) = False OrElse CDbl(TextBox_LC_5.Text) > 180.0 OrElse CDbl(TextBox_LC_5.Text) < -180.0 Then
                    Common_PS_RF.Message(Me, "Longitude Must Be In The Range Of -180 To 180", False)
                    TextBox_LC_5.Text = "0.000000"
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Copies the decimal latitude exactly as shown in its box.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Clipboard.SetDataObject(TextBox_LC_1.Text)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Joins the parts as degrees, "° ", minutes, "' ", then seconds with no trailing mark. For
        ' example, 45, 30 and 15 give "45° 30' 15".
        Clipboard.SetDataObject(TextBox_LC_2.Text + "° " + TextBox_LC_3.Text + "' " + TextBox_LC_4.Text)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Copies the decimal longitude exactly as shown in its box.
        Clipboard.SetDataObject(TextBox_LC_5.Text)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Longitude D/M/S in the same "D° M' S" layout as the latitude copy.
        Clipboard.SetDataObject(TextBox_LC_6.Text + "° " + TextBox_LC_7.Text + "' " + TextBox_LC_8.Text)

    End Sub


End Class
