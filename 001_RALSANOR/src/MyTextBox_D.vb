' Restricts keystrokes and checks frequency entries for text boxes, choosing behaviour by the
' control's Name and, for TextBoxFR2, by its Tag. Option Compare Text makes the Name and Tag
' Select Case matches and the empty-text checks case-insensitive. On KeyPress, a helper decides
' whether each key is suppressed. On LostFocus, frequency text is trimmed, range-checked and
' rewritten with four decimals, or replaced, reported and refocused.
Option Compare Text

Public Class MyTextBox_D
    Inherits DMTextBox

    Private Sub TextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Controls with any other Name get no key filtering at all.
        Select Case Name
            Case "TextBoxFR1"
                Exit Sub
            Case "TextBoxFR2"
                Dim txtBx As TextBox = CType(sender, TextBox)

                ' Tag must be set on TextBoxFR2, since it is converted with ToString.
                Select Case txtBx.Tag.ToString
                    Case "NAME"
                        ' do standard key press event stuff
                        e.Handled = General.ScannerLegalCharactersOnly(e)
                    Case "FREQUENCY"
                        e.Handled = General.TextBoxNumbersAndPeriodOnly(e)

                End Select
            Case "TextBox904", "TextBox1204", "TextBox1102"
                e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
        End Select

    End Sub

    Private Sub TextBox_LostFocus(sender As Object, e As System.EventArgs) Handles MyBase.LostFocus
        Select Case Name
            Case "TextBoxFR1"
            Case "TextBoxFR2"
                Dim txtBx As TextBox = CType(sender, TextBox)

                Select Case txtBx.Tag.ToString
                    Case "FREQUENCY"
                        Me.Text = Me.Text.Trim

                        ' A blank field is accepted and left blank without validation.
                        If Me.Text = String.Empty Then
                            Exit Sub
                        End If

                        ' OrElse skips the range check for non-numeric text. Numeric text is
                        ' normalised first, e.g. "7.5" is checked as "7.5000".
                        If Not IsNumericStr(Me.Text) OrElse Not ValidateFrequency(Format(Val(Me.Text), "0.0000")) Then ' make sure we have a valid frequency.
                            Dim x As String = Me.Text
                            ' TextBoxFR2 falls back to "0.0000", whereas the other boxes are
                            ' cleared.
                            Me.Text = "0.0000"
                            Message(Me, x & " " & MessageFrequencyRange(), False)
                            Me.Focus()
                        Else
                            Me.Text = Format(Val(Me.Text), "0.0000")
                        End If

                End Select
            Case "TextBox904", "TextBox1204", "TextBox1102"
                Dim txtBx As TextBox = CType(sender, TextBox)

                Me.Text = Me.Text.Trim

                If Me.Text = String.Empty Then
                    Exit Sub
                End If

                ' Text typed as "12" becomes "12.0000" when valid.
                If Not IsNumericStr(Me.Text) OrElse Not ValidateFrequency(Format(Val(Me.Text), "0.0000")) Then ' make sure we have a valid frequency.
                    Dim x As String = Me.Text
                    Me.Text = String.Empty
                    Message(Me, x & " " & MessageFrequencyRange(), False)
                    Me.Focus()
                Else
                    Me.Text = Format(Val(Me.Text), "0.0000")
                End If
        End Select

    End Sub

End Class
